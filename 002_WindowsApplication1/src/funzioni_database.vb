' Reads from and writes to the Access database airports.mdb through the Jet OLE DB provider, with
' the file found relative to the working directory. read_DB returns the name of the airport with a
' fixed ICAO code, and write_DB inserts a fixed row into the report table. Each method opens its
' own connection in a Using block, so the connection is disposed on exit.
Imports System.Data.OleDb
Module funzioni_database
    Public Function read_DB()
        Dim db_connect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=airports.mdb"
        Dim sel_query As String = "SELECT * FROM Apt WHERE icao LIKE 'LIRF'"
        Using db_CN As OleDb.OleDbConnection = New OleDb.OleDbConnection(db_connect)
            Dim db_CMD As OleDb.OleDbCommand = New OleDb.OleDbCommand(sel_query, db_CN)
            db_CN.Open()
            Dim db_DR As OleDb.OleDbDataReader = db_CMD.ExecuteReader

            ' When no row matches, the function returns this Italian message in place of a name.
            If Not db_DR.HasRows Then
                read_DB = "ICAO non presente nel database"

            Else
                ' Read moves to the first row, so only that row's name is returned.
                db_DR.Read()
                read_DB = db_DR.Item("name")
            End If
        End Using
    End Function
    Public Sub write_DB()

        'Creazione della stringa di connessione al DB
        Dim db_connect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=airports.mdb"
        'Creazione della query sql
        Dim sel_query As String = "INSERT into report VALUES ('MED071','report sfsdfsdfdsfdsfsd ')"

        'creazione delle variabili
        Using db_CN As OleDb.OleDbConnection = New OleDb.OleDbConnection(db_connect)
            Dim db_CMD As OleDb.OleDbCommand = New OleDb.OleDbCommand(sel_query, db_CN)
            db_CN.Open()
            ' The INSERT runs when ExecuteReader executes and returns no rows to read.
            Dim db_DR As OleDb.OleDbDataReader = db_CMD.ExecuteReader
            db_CN.Close()
        End Using
    End Sub
End Module
