' Saves the current flight's report fields from Form1 to a per-report file, one value per line,
' and later turns that file into a web request. pirep_salva_dati must run before pirep_invia,
' which reads the lines back, escapes each one and appends them as query parameters c01 to c20,
' then adds c30 from pirep_get_VID. The VID is kept in File_IVAO/VID.dat and is asked for with
' pirep_richiesta_VID when that file is absent. pirep_esiste lets callers check whether a saved
' report is waiting.
Imports System.IO
Module funzioni_pirep
    ''' <summary>
    ''' Evaluated once when the module is first used, so the report identifier stays fixed for the
    ''' rest of the run; the path is relative to the working directory.
    ''' </summary>
    Dim nFile = "File_IVAO/" & funzioni_report.Report_identificativo() & "dati_pirep.dat"
    Sub pirep_salva_dati()
        Try
            ' creiamo directory se non esiste
            If Directory.Exists("File_IVAO") = False Then Directory.CreateDirectory("File_IVAO")
            Dim objWriter As New System.IO.StreamWriter(nFile.ToString())
            ' Mid from position 4 drops the first three characters, e.g. "ABC123" becomes "123".
            objWriter.WriteLine(Mid(Form1.txtMatr.Text, 4)) 'numero volo senza prefisso
            If Form1.ComboTipo.Text = "IFR" Then
                objWriter.WriteLine("I")
            Else
                objWriter.WriteLine("V")
            End If
            objWriter.WriteLine(Form1.txtAereo.Text)
            Dim fuel_usato As Double
            ' Fuel used counts fuel loaded during the flight, e.g. start 1000 plus loaded 200
            ' minus stop 700 gives 500.
            fuel_usato = Form1.TotalFuelStart + Form1.TotalFuelImbarcato - Form1.TotalFuelStop
            ' The result is scaled by 2.2 and rounded to a whole number, so 500 is written as
            ' 1100.
            objWriter.WriteLine((fuel_usato * 2.2).ToString("f0"))
            objWriter.WriteLine(Form1.txtCodVolo.Text)
            objWriter.WriteLine(Form1.txtIcaoDep.Text)
            objWriter.WriteLine(Form1.txtIcaoArr.Text)
            objWriter.WriteLine(Form1.txtIcaoAlt.Text)
            objWriter.WriteLine(Form1.txtIcaoArr.Text)
            ' "##0" rounds to an integer with at least one digit.
            objWriter.WriteLine(Format(get_distanza(), "##0"))
            objWriter.WriteLine(Format(Form1.TAS, "##0"))
            objWriter.WriteLine(Form1.txtFL.Text)
            ' Day, month and year are written unpadded, while the hours and minutes below are
            ' padded to two digits.
            objWriter.WriteLine(Form1.OraDfs.Day) ' day
            objWriter.WriteLine(Form1.OraDfs.Month) ' month
            objWriter.WriteLine(Form1.OraDfs.Year) ' year
            objWriter.WriteLine(Format(Form1.OraDfs.Hour, "00")) ' orario UTC
            objWriter.WriteLine(Format(Form1.OraDfs.Minute, "00")) ' orario UTC
            objWriter.WriteLine(Format(Form1.OraAfs.Hour, "00")) ' orario UTC di BLOCK ON - o ATTERRAGGIO
            objWriter.WriteLine(Format(Form1.OraAfs.Minute, "00")) ' orario UTC di BLOCK ON - o ATTERRAGGIO
            ' The route is the twentieth line; pirep_invia relies on this line order to map fields
            ' to c01 to c20.
            objWriter.WriteLine(Form1.txtRotta.Text)

            objWriter.Close()
        Catch ex As Exception
            log_errori_sys("ERRORE in scrittura pirep_salva_dati()", ex.ToString)
        End Try
    End Sub
    Sub pirep_invia()
        ' Slots for lines not read stay Nothing and concatenate as empty values.
        Dim righe(30) As String
        Dim i As Integer = 0
        Try
            Dim objReader As New System.IO.StreamReader(nFile.ToString())
            ' Now loop through each Line in the file
            Do While objReader.EndOfStream = False
                ' Escaping keeps characters such as &, = or spaces in a field from breaking the
                ' query string.
                righe(i) = Uri.EscapeDataString(objReader.ReadLine())
                i += 1
            Loop
            objReader.Close()
        Catch ex As Exception
            ' On a read error the URL is still built from whatever lines were read.
            log_errori_sys("ERRORE in criptatura dati_volo.dat", ex.ToString)
        End Try

        Dim strSend As String = "https://www.virtual-airline.example/gestione/acars/pirep.asp?"
        strSend += "c01=" + righe(0) & "&"
        strSend += "c02=" + righe(1) & "&"
        strSend += "c03=" + righe(2) & "&"
        strSend += "c04=" + righe(3) & "&"
        strSend += "c05=" + righe(4) & "&"
        strSend += "c06=" + righe(5) & "&"
        strSend += "c07=" + righe(6) & "&"
        strSend += "c08=" + righe(7) & "&"
        strSend += "c09=" + righe(8) & "&"
        strSend += "c10=" + righe(9) & "&"
        strSend += "c11=" + righe(10) & "&"
        strSend += "c12=" + righe(11) & "&"
        strSend += "c13=" + righe(12) & "&"
        strSend += "c14=" + righe(13) & "&"
        strSend += "c15=" + righe(14) & "&"
        strSend += "c16=" + righe(15) & "&"
        strSend += "c17=" + righe(16) & "&"
        strSend += "c18=" + righe(17) & "&"
        strSend += "c19=" + righe(18) & "&"
        strSend += "c20=" + righe(19) & "&"
        ' This may prompt the user for a VID if none is stored yet.
        strSend = strSend & "c30=" & pirep_get_VID()
        Try
            'apriamo la pagina del pirep online
            CreateObject("shell.application").open(strSend) 'apertura con metodo
        Catch ex As Exception
            log_errori_sys("ERRORE in scrittura pirep_invia()", ex.ToString)
        End Try

    End Sub

    Sub pirep_richiesta_VID()
        'L'utente non ha inserito il VID in precedenza, questo lo facciamo qui
        Try
            Dim VID = InputBox("Inserisci il tuo VID IVAO " & vbCrLf & vbCrLf & "(facendo attenzione a non sbagliare!!!)", "VID IVAO")
            ' A VID of five characters or fewer is refused, and the main form is closed with the
            ' immediate-close flag set.
            If Len(VID) > 5 Then
                If Directory.Exists("File_IVAO") = False Then Directory.CreateDirectory("File_IVAO")
                Dim objWriter As New System.IO.StreamWriter("File_IVAO/VID.dat")
                objWriter.WriteLine(VID)
                objWriter.Close()
            Else
                MsgBox("VID non valido")
                Form1.chiusura_immediata = True
                Form1.Close()
            End If
        Catch ex As Exception
            log_errori_sys("ERRORE in scrittura VID.dat", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Has no As clause, so the Boolean comes back as Object.
    ''' </summary>
    Function pirep_esiste()
        If System.IO.File.Exists(nFile) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Function pirep_get_VID()
        'Per prima cosa leggiamo il VID per mandarlo negli invii
        Try
            If System.IO.File.Exists("File_IVAO/VID.dat") = False Then
                'L'utente non ha inserito il VID in precedenza
                pirep_richiesta_VID()
            End If
            Dim objReader As New System.IO.StreamReader("File_IVAO/VID.dat")
            ' Only the first line of the file is used.
            Dim k = objReader.ReadLine()
            objReader.Close()
            Return k
        Catch ex As Exception
            log_errori_sys("ERRORE in pirep_get_VID()", ex.ToString)
            Return ""
        End Try
    End Function

End Module
