''' <summary>
''' Windows form that looks up an airport by ICAO code in the table loaded into AptTab1 and lists
''' nearby airports in a grid. On load the table is filled first. A command-line argument longer
''' than three characters is then searched at once, and Button1 repeats the search for the typed
''' code. Ricerca stores the found index in ind and shows the record. It then calls set_range and
''' get_num_apt_out with the shared lat1, lat2, lon1, lon2 fields, and the count sizes AptOut1
''' before valorizza_out_apt fills it and get_data_view feeds the grid.
''' </summary>
Public Class Form3
    Public VERSIONE As String = "3.0 HTTPS"
    Public Nrec As Integer = 40388        ' dimensione record Aeroporto
    Public Nout As Integer = 0
    Dim tmp As String = ""
    Dim range As Int16 = 0
    Public ind As Integer = -1
    Public lat1 As String = ""
    Public lon1 As String = ""
    Public lat2 As String = ""
    Public lon2 As String = ""
    ''' <summary>
    ''' Upper bound Nrec gives 40389 slots, indices 0 to 40388.
    ''' </summary>
    Public AptTab1(Nrec) As AptTab       ' tabella estera aeroporti arrivo
    Public AptOut1() As AptOut        ' tabella aeroporti output

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        controlla_attivazione1(Me)
        Me.Text = "DravoNor version " & VERSIONE
        opzioniInternazionli1()
        apt_decripta()
        ' AptTab1 must be filled here, before the argument search below can call Ricerca.
        leggi_apt()   ' carich Db 
        apt_cripta()
        ' Parametro da shortcut
        Try
            Dim arguments As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
            ' Item(0) throws when no argument is given, and the outer Catch then skips the search
            ' silently.
            Dim str2 As String = arguments.Item(0)
            ' carico il secondo parametro,che deve essere lungo più di 3 caratteri
            If Len(str2) > 3 Then
                Try
                    txtIcaoArr.Text = str2
                    Ricerca()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Ricerca()
        ' compongo lista codici aeroporto
        Try
            ' identifico aeroporto
            ind = get_indice_apt(txtIcaoArr.Text)
            If ind = -1 Then
                txtOutput.Text = "ICAO not present in DB"
            Else
                txtOutput.Text = AptTab1(ind).cod & " - " & AptTab1(ind).nome & " - max_rw_len: " & AptTab1(ind).lun _
            & vbCrLf & "lat: " & AptTab1(ind).lat & " lon: " & AptTab1(ind).lon
            End If

        Catch ex As Exception
            txtErr.Text = ex.ToString
        End Try
        ' ind stays -1 for an unknown code, so the neighbour search is skipped after the message
        ' is shown.
        If ind < 0 Then Exit Sub

        ' conto aeroporti presenti entro range di 20 miglia
        Try
            set_range(1)
            Nout = get_num_apt_out(AptTab1(ind).cod, lat1, lat2, lon1, lon2)
            ' ricerco con range maggiore
            Dim rng = 1
            ' Widens one step at a time until ten or more airports are counted, stopping at step
            ' 20 regardless. For example, 3 airports at every step means 19 more counts, ending
            ' with rng 20. The later ReDim AptOut1(Nout) gives Nout+1 slots.
            Do While Nout < 10 And rng < 20
                rng = rng + 1
                set_range(rng)
                Nout = get_num_apt_out(AptTab1(ind).cod, lat1, lat2, lon1, lon2)
            Loop

            ' dimensiono array aeroporti out 
            ReDim AptOut1(Nout)

            ' valorrizzo array a punti out
            valorizza_out_apt(AptTab1(ind).cod, lat1, lat2, lon1, lon2)
            ' trasferisco array 2
            DataGridView1.DataSource = get_data_view()
            DataGridView1.Columns(0).Width = 80
            DataGridView1.Columns(1).Width = 200
            DataGridView1.Columns(2).Width = 120
            DataGridView1.Columns(2).HeaderText = "Rw Len (ft)" & vbCrLf & "(if gray not know)"
        Catch ex As Exception
            txtErr.Text = ex.ToString
            Exit Sub
        End Try

    End Sub

    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles DataGridView1.Sorted

    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim obj
        obj = CreateObject("shell.application")
        obj.open("https://www.virtualairline.example/")
    End Sub

    ' coloro cella senza valore
    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Try
            ' A zero in column 2 is drawn gray on gray, hiding the length as the header text
            ' explains. Exceptions here, such as for a RowIndex of -1, are ignored.
            If DataGridView1(2, e.RowIndex).Value = 0 And e.ColumnIndex = 2 Then
                e.CellStyle.ForeColor = Color.Gray
                e.CellStyle.BackColor = Color.Gray
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Ricerca()

    End Sub
End Class
