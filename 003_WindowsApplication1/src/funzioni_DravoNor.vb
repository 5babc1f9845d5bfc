Option Explicit On
Module funzioni_DravoNor
    ''' <summary>
    ''' One shared instance for the module, so apt_cripta and apt_decripta both transform apt.dat
    ''' with the same key.
    ''' </summary>
    Private Crypto As New Simple3Des("CHIAVE_DA_IMPOSTARE")

    ''' <summary>
    ''' Scans the first Nrec entries of Form1.AptTab1 and returns the index of the first entry whose
    ''' cod equals the argument. It returns -1 when nothing matches or an exception occurs, and in
    ''' the exception case the text goes to txtErr.
    ''' </summary>
    Public Function get_indice_apt(ByVal cod As String)

        Dim i As Integer

        Try
            ' When Nrec is 0 the loop body never runs, and the function falls through to -1.
            For i = 0 To Form1.Nrec - 1
                If Form1.AptTab1(i).cod = cod Then

                    get_indice_apt = i
                    Exit Function

                End If
            Next i

            get_indice_apt = -1

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' On the first line whose first field equals cod, this stores field 1 and field 2 into Form1
    ''' and derives the kg capacity by dividing by CONV_LIBBRE. When no line matches, the Form1
    ''' values are left as they were.
    ''' </summary>
    Public Sub leggi_file_aerei(ByVal cod As String)
        'accede al file aerei.txt e se trova il codice restituisce le miglia/ora, capacita epser e libbre
        Dim reader As System.IO.StreamReader
        Dim array() As String

        Try

            ' The relative path is resolved against the process's current directory.
            reader = New System.IO.StreamReader("aerei.txt")
            Dim Separatore() As Char = {";"}

            Do While reader.EndOfStream = False
                Dim temp_reader As String
                temp_reader = reader.ReadLine()
                ' A line without ";" splits into a single field. If that field matches cod,
                ' array(1) throws and the Catch reports it in txtErr.
                array = temp_reader.Split(Separatore)

                If array(0) = cod Then

                    reader.Close()

                    Form1.miglia_orarie_da_file = array(1)
                    Form1.capienza_massima_da_file = array(2)
                    Form1.capienza_massima_kg = Form1.capienza_massima_da_file / Form1.CONV_LIBBRE

                    reader.Close()

                    Exit Sub

                End If
            Loop

            reader.Close()

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites aerei.txt in two passes. The first pass copies it verbatim to aerei_old.txt. The
    ''' second reads the copy back and regenerates aerei.txt, replacing matching lines. The copy is
    ''' what lets the same file be read and rewritten, and it remains afterwards as the previous
    ''' content.
    ''' </summary>
    Public Sub scrivi_file_aerei(ByVal cod As String)
        'aggiorna miglia e capacità aereo

        Dim temp_reader As String
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter

        Try

            reader = New System.IO.StreamReader("aerei.txt")
            writer = New System.IO.StreamWriter("aerei_old.txt")

            Do While reader.EndOfStream = False
                temp_reader = reader.ReadLine()
                writer.WriteLine(temp_reader)
            Loop
            reader.Close()
            writer.Close()

            reader = New System.IO.StreamReader("aerei_old.txt")
            writer = New System.IO.StreamWriter("aerei.txt")

            Do While reader.EndOfStream = False

                temp_reader = reader.ReadLine()

                ' Matching uses only the first three characters, unlike the whole-field match in
                ' leggi_file_aerei. A cod longer than three characters therefore never matches.
                ' Every line with that prefix is replaced, not just the first.
                If Left(temp_reader, 3) = cod Then

                    ' The fields are written in the order leggi_file_aerei reads them back: field
                    ' 1 becomes miglia_orarie_da_file and field 2 becomes
                    ' capienza_massima_da_file.
                    writer.WriteLine(cod & ";" & Form1.MigliaH.Text & ";" & Form1.FuelMaxLib.Value)

                Else

                    writer.WriteLine(temp_reader)

                End If

            Loop

            reader.Close()
            writer.Close()

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same two-pass copy-and-rewrite as scrivi_file_aerei, going through consumi_old.txt,
    ''' and writes cod;consumo_usato for each line that starts with cod.
    ''' </summary>
    Public Sub scrivi_file_consumi(ByVal cod As String)
        'aggiorna consumo aereo

        Dim temp_reader As String
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter

        Try

            reader = New System.IO.StreamReader("consumi.txt")
            writer = New System.IO.StreamWriter("consumi_old.txt")

            Do While reader.EndOfStream = False
                temp_reader = reader.ReadLine()
                writer.WriteLine(temp_reader)
            Loop
            reader.Close()
            writer.Close()

            reader = New System.IO.StreamReader("consumi_old.txt")
            writer = New System.IO.StreamWriter("consumi.txt")

            Do While reader.EndOfStream = False

                temp_reader = reader.ReadLine()

                If Left(temp_reader, 3) = cod Then

                    ' leggi_file_consumi splits this two-field layout back apart and returns field
                    ' 1.
                    writer.WriteLine(cod & ";" & Form1.consumo_usato)

                Else

                    writer.WriteLine(temp_reader)

                End If

            Loop

            reader.Close()
            writer.Close()

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Field 1 is returned as the String that Split produced. The not-found and error paths return
    ''' the Integer 1, so the untyped result can be either kind.
    ''' </summary>
    Public Function leggi_file_consumi(ByVal cod As String)
        'restituisce il consumo orario inserito associato ad un aereo.
        'se non lo trova restituisce 1

        Dim reader As System.IO.StreamReader
        Dim array() As String

        Try

            reader = New System.IO.StreamReader("consumi.txt")

            Dim Separatore() As Char = {";"}

            Do While reader.EndOfStream = False
                Dim temp_reader As String
                temp_reader = reader.ReadLine()
                array = temp_reader.Split(Separatore)

                If array(0) = cod Then

                    reader.Close()
                    leggi_file_consumi = array(1)
                    Exit Function

                End If
            Loop

            reader.Close()

            leggi_file_consumi = 1

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
            leggi_file_consumi = 1
        End Try

    End Function

    ''' <summary>
    ''' The query is built from Form1.txtAereo.Text. An empty reply, or the "Non decodificato"
    ''' marker that leggi_http2 returns on failure, yields 1.
    ''' </summary>
    Public Function leggi_archivio_consumi(ByVal cod As String)
        Dim query As String
        Dim risposta As String

        Try
            query = "https://www.va-portal.example/gest3/common/aggiorna_fuelplanner.asp?matr=CONSUMI&am=" & Form1.txtAereo.Text
            risposta = leggi_http2(query)

            If risposta <> "" And risposta <> "Non decodificato" Then
                ' Every dot is removed, so "1.250" becomes "1250".
                leggi_archivio_consumi = Replace(risposta, ".", "") 'toglie il punto x le migliaia
            Else
                leggi_archivio_consumi = 1
            End If

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
            leggi_archivio_consumi = 1
        End Try


    End Function

    ''' <summary>
    ''' Fills AptTab1(0..Nrec-1) from the first Nrec lines of apt.dat, each split on "#" into five
    ''' fields. The file is read as-is, so its content is whatever apt_cripta or apt_decripta last
    ''' wrote.
    ''' </summary>
    Public Sub leggi_apt()

        Dim i As Integer
        Dim riga As String
        Dim reader As System.IO.StreamReader
        Dim array() As String

        Try

            Dim Separatore() As Char = {"#"}

            reader = New System.IO.StreamReader("apt.dat")
            Using reader

                For i = 0 To Form1.Nrec - 1

                    ' If the file has fewer than Nrec lines, ReadLine returns Nothing and Split
                    ' throws. The entries already filled keep their new values, and the rest keep
                    ' their old ones.
                    riga = reader.ReadLine
                    array = riga.Split(Separatore)
                    ' Turns decimal commas into dots, for example "45,63" into "45.63", matching
                    ' the "." decimal separator set by opzioniInternazionli1.
                    array(2) = Replace(array(2), ",", ".")
                    array(3) = Replace(array(3), ",", ".")
                    Form1.AptTab1(i) = New AptTab(array(0), array(1), array(2), array(3), array(4))

                Next

            End Using

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try


    End Sub

    ''' <summary>
    ''' Gives the current thread an Italian culture whose decimal separator is ".". Implicit
    ''' String/Double conversions on this thread then read "450.5" as a number. Because a new
    ''' NumberFormatInfo replaces the whole number format, the other number settings take invariant
    ''' defaults rather than Italian ones.
    ''' </summary>
    Public Sub opzioniInternazionli1()
        Dim ci As New System.Globalization.CultureInfo("it-IT")
        Dim lo_nfi As New System.Globalization.NumberFormatInfo
        lo_nfi.NumberDecimalSeparator = "."
        ci.NumberFormat = lo_nfi
        System.Threading.Thread.CurrentThread.CurrentCulture = ci
    End Sub

    ''' <summary>
    ''' Computes the great-circle distance with the spherical law of cosines on a 6371 km sphere,
    ''' then converts metres to nautical miles by dividing by 1852. Example: two equator points 1°
    ''' of longitude apart give 0.017453 rad, which is 111.19 km, or about 60.04 nm.
    ''' </summary>
    Public Function Dist1(ByVal latP As Double, ByVal lonP As Double, ByVal latA As Double, ByVal lonA As Double)

        Dim dLon As Double
        Dim dDist As Double

        Try

            latP = latP * (Math.PI / 180)
            lonP = lonP * (Math.PI / 180)
            latA = latA * (Math.PI / 180)
            lonA = lonA * (Math.PI / 180)

            dLon = lonP - lonA
            dLon = Math.Abs(dLon)
            ' Min evita l'arrotondamento sopra 1 tra due punti coincidenti
            dDist = Math.Acos(Math.Min(1, Math.Sin(latP) * Math.Sin(latA) + Math.Cos(latP) * (Math.Cos(latA) * Math.Cos(dLon))))
            Dist1 = dDist * 6371 * 1000 / 1852
        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
            ' On error the result is an empty String rather than a number.
            Dist1 = ""
        End Try

    End Function
    '------------------------------------------------------------------------------------------------
    Public Function controlla_attivazione1(ByVal f As Form1)
        Dim TmpStr, r As String
        Dim reader As System.IO.StreamReader

        ' The first line of key.dat is Base64-decoded as UTF-8 into Form1.MATR. Without the file,
        ' a message is shown, f is disabled and Application.Exit is called. Every path that
        ' returns gives "".
        If (System.IO.File.Exists("key.dat")) Then

            reader = New System.IO.StreamReader("key.dat")
            r = reader.ReadLine
            reader.Close()

            ' Non-Base64 content makes FromBase64String throw, and with no Try here the exception
            ' reaches the caller.
            Dim dataBytes As Byte() = System.Convert.FromBase64String(r)
            Dim dataString As String = System.Text.Encoding.UTF8.GetString(dataBytes)
            Form1.MATR = dataString

            ' Failing this check only shows a message: the form stays enabled and MATR keeps the
            ' decoded text.
            If Left(dataString, 3) <> "RALROVIK" Then
                MsgBox("Chiave di attivazione non valida" & vbCrLf & vbCrLf & "Il programma funzionerà una volta che avrai scaricato la chiave definitiva" & vbCrLf & _
                    "chiave che potrai scaricare quando sarei diventato un pilota Volaria.")
            End If

        Else

            MsgBox("Chiave di attivazione non valida, devi essere un pilota Volaria per poter usare il programma!")
            f.Enabled = False
            ' Application.Exit only asks the message loops to close, so the caller still receives
            ' "".
            Application.Exit()

        End If

        Return ""
    End Function
    '--------------------------------------------------------------------------
    Public Function leggi_http2(ByVal strURL As String)

        ' Returns the response body as text. On any failure it colours txtErr yellow, shows a
        ' notice there, and returns "Non decodificato", the marker that leggi_archivio_consumi
        ' tests for.
        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse
        Dim myReader As System.IO.StreamReader
        Dim Html_Text As String

        Try

            ' SecurityProtocol is process-wide, so every later request in the process also uses
            ' TLS 1.2.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            Html_Text = ""

            myWebRequest = System.Net.WebRequest.Create(strURL)
            myWebResponse = myWebRequest.GetResponse
            myReader = New System.IO.StreamReader(myWebResponse.GetResponseStream)
            Html_Text = myReader.ReadToEnd()
            myReader.Close()


            leggi_http2 = Html_Text

        Catch ex As Exception
            Form1.txtErr.BackColor = Color.Yellow
            Form1.txtErr.Text = "Nota: Il collegamento con l'interfaccia Volaria non sembra disponibile"
            leggi_http2 = "Non decodificato"

        End Try

    End Function

    Public Sub apt_cripta()
        'cripta apt.dat
        Dim lines As String = ""
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter

        Try

            reader = New System.IO.StreamReader("apt.dat")
            lines = reader.ReadToEnd
            reader.Close()

            ' The reader is closed before this point because a StreamWriter on the same path
            ' truncates the file; the whole content is already held in lines.
            writer = New System.IO.StreamWriter("apt.dat")

            writer.Write(Crypto.cripta(lines))
            writer.Close()

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try

    End Sub

    ''' <summary>
    ''' Reverses apt_cripta. If decripta throws, apt.dat is untouched, because the writer is only
    ''' opened after decryption succeeds.
    ''' </summary>
    Public Sub apt_decripta()
        Dim lines As String = ""
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter

        Try

            reader = New System.IO.StreamReader("apt.dat")
            Using reader
                lines = Crypto.decripta(reader.ReadToEnd)
            End Using

            ' The Using block has already released the file, so it can be reopened and overwritten
            ' with the decrypted text.
            writer = New System.IO.StreamWriter("apt.dat")

            writer.Write(lines)
            writer.Close()

        Catch ex As Exception
            Form1.txtErr.Text = ex.ToString
        End Try

    End Sub

End Module
