''' <summary>
''' Airport helpers for Form3's shared state. leggi_apt fills AptTab1 from apt.dat and set_range
''' builds a lat/lon box around the airport at Form3.ind. get_num_apt_out counts the airports inside
''' that box, valorizza_out_apt writes them into AptOut1, and get_data_view turns the first Nout
''' entries into a DataView. apt_cripta and apt_decripta rewrite apt.dat in place, and every helper
''' reports exceptions in Form3.txtErr.
''' </summary>
Module funzioni_DravoNor
    ''' <summary>
    ''' Shared by apt_cripta and apt_decripta, so a file encrypted by one is decrypted by the other
    ''' with the same derived key.
    ''' </summary>
    Dim Crypto As New Simple3Des("YOUR_ENCRYPTION_KEY")
    ''' <summary>
    ''' Linear search over the first Nrec rows; returns the first matching index, or -1 when nothing
    ''' matches or an exception is caught.
    ''' </summary>
    Function get_indice_apt(ByVal cod As String)
        Try
            For i = 0 To Form3.Nrec - 1
                If (Form3.AptTab1(i).cod = cod) Then
                    Return i
                End If
            Next
            Return (-1)
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
            Return (-1)
        End Try
    End Function
    ''' <summary>
    ''' Counts airports other than cod whose coordinates lie strictly inside the box. Points on the
    ''' edges are excluded. It returns an empty string instead of a number when an exception is
    ''' caught.
    ''' </summary>
    Function get_num_apt_out(ByVal cod As String, ByVal lat1 As Double, ByVal lat2 As Double, ByVal lon1 As Double, ByVal lon2 As Double)
        Try
            Dim n As Integer = 0
            For i = 0 To Form3.Nrec - 1
                If ((Form3.AptTab1(i).cod <> cod) And (Form3.AptTab1(i).lat > lat1) And (Form3.AptTab1(i).lat < lat2) And (Form3.AptTab1(i).lon > lon1) And (Form3.AptTab1(i).lon < lon2)) Then
                    n += 1
                End If
            Next
            Return (n)
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Uses the same filter and order as get_num_apt_out, so AptOut1 needs room for at least that
    ''' count. Distances are measured from the airport at Form3.ind.
    ''' </summary>
    Sub valorizza_out_apt(ByVal cod As String, ByVal lat1 As Double, ByVal lat2 As Double, ByVal lon1 As Double, ByVal lon2 As Double)
        Try
            Dim n As Integer = 0
            For i = 0 To Form3.Nrec - 1
                If ((Form3.AptTab1(i).cod <> cod) And (Form3.AptTab1(i).lat > lat1) And (Form3.AptTab1(i).lat < lat2) And (Form3.AptTab1(i).lon > lon1) And (Form3.AptTab1(i).lon < lon2)) Then
                    Dim De As String
                    De = Format(Dist1(Form3.AptTab1(Form3.ind).lat, Form3.AptTab1(Form3.ind).lon, Form3.AptTab1(i).lat, Form3.AptTab1(i).lon), "#0,#")
                    Dim Lun As Object
                    Dim StrLun As String

                    Lun = Form3.AptTab1(i).lun

                    StrLun = ""
                    ' A runway length of zero is stored as the text "0"; any other value goes
                    ' through as it is.
                    If (Lun = 0) Then
                        StrLun = CStr(0)
                    Else
                        StrLun = Lun
                    End If
                    Form3.AptOut1(n) = New AptOut(Form3.AptTab1(i).cod, Form3.AptTab1(i).nome, StrLun, De)
                    n += 1
                End If
            Next
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' The two Double columns convert the string length and the distance when each row is added, so
    ''' these values must parse under the current culture.
    ''' </summary>
    Function get_data_view()
        Try
            Dim dt_db As DataTable = New DataTable()
            dt_db.Columns.Add(New DataColumn("cod"))
            dt_db.Columns("cod").DataType = Type.GetType("System.String")
            dt_db.Columns.Add(New DataColumn("Airport"))
            dt_db.Columns("Airport").DataType = Type.GetType("System.String")
            dt_db.Columns.Add(New DataColumn("Max Rw (ft)"))
            dt_db.Columns("Max Rw (ft)").DataType = Type.GetType("System.Double")
            dt_db.Columns.Add(New DataColumn("NM from dest"))
            dt_db.Columns("NM from dest").DataType = Type.GetType("System.Double")

            For i = 0 To Form3.Nout - 1
                dt_db.Rows.Add(Form3.AptOut1(i).Icao, Form3.AptOut1(i).Airport, Form3.AptOut1(i).MaxRwLen, Form3.AptOut1(i).DistFromDestNm)
            Next
            Dim v As New DataView(dt_db)
            Return v
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' The box is ±range degrees on both axes: for lat 45 and range 1, lat1 is 44 and lat2 is 46.
    ''' </summary>
    Sub set_range(ByVal range)
        Try
            Form3.lat1 = (Form3.AptTab1(Form3.ind).lat - range)
            Form3.lon1 = (Form3.AptTab1(Form3.ind).lon - range)
            Form3.lat2 = (Form3.AptTab1(Form3.ind).lat + range)
            Form3.lon2 = (Form3.AptTab1(Form3.ind).lon + range)
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Reads Nrec lines split on '#' into five fields. Decimal commas in fields 2 and 3 become dots
    ''' to match the separator set by opzioniInternazionli1. The file must be in plain form, because
    ''' after apt_cripta it holds a single Base64 line.
    ''' </summary>
    Sub leggi_apt()
        Try
            Dim strRd As String
            Dim campi() As String
            Dim sep(0) As Char

            sep(0) = "#"
            Using strRead As New System.IO.StreamReader("apt.dat")
                For i = 0 To Form3.Nrec - 1
                    strRd = strRead.ReadLine()
                    campi = strRd.Split(sep)
                    campi(2) = Replace(campi(2), ",", ".")
                    campi(3) = Replace(campi(3), ",", ".")
                    Form3.AptTab1(i) = New AptTab(campi(0), campi(1), campi(2), campi(3), campi(4))
                Next
            End Using
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()

        End Try

    End Sub
    Sub apt_cripta()
        Dim Plain As String = ""
        Try
            ' The reader is closed before the writer opens the same path, because the writer
            ' truncates the file.
            Dim aptRead As New System.IO.StreamReader("apt.dat")
            Plain = aptRead.ReadToEnd()
            aptRead.Close()

            Dim aptWrite As New System.IO.StreamWriter("apt.dat")
            aptWrite.Write(Crypto.cripta(Plain))
            aptWrite.Close()
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
        End Try
    End Sub
    Sub apt_decripta()
        Dim Plain As String = ""
        Try
            Using aptRead As New System.IO.StreamReader("apt.dat")
                Plain = Crypto.decripta(aptRead.ReadToEnd())
            End Using

            Dim aptWrite As New System.IO.StreamWriter("apt.dat")
            aptWrite.Write(Plain)
            aptWrite.Close()
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the Italian culture but swaps in a fresh NumberFormatInfo whose decimal separator is
    ''' ".", so the other number settings are the defaults rather than Italian.
    ''' </summary>
    Sub opzioniInternazionli1()
        Dim cult As New System.Globalization.CultureInfo("it-IT")
        Dim nfi As New System.Globalization.NumberFormatInfo()

        nfi.NumberDecimalSeparator = "."
        cult.NumberFormat = nfi
        System.Threading.Thread.CurrentThread.CurrentCulture = cult
    End Sub
    ''' <summary>
    ''' Spherical law of cosines: the central angle times 6371000 m, divided by 1852 m per nautical
    ''' mile. Two points on the equator 1° apart give 0.017453 × 6371000 / 1852 ≈ 60.04 NM.
    ''' </summary>
    Function Dist1(ByVal latP As Double, ByVal lonP As Double, ByVal latA As Double, ByVal lonA As Double)
        Try
            latP = latP * (Math.PI / 180) : lonP = lonP * (Math.PI / 180)
            latA = latA * (Math.PI / 180) : lonA = lonA * (Math.PI / 180)
            Dim dLon As Double = lonP - lonA
            dLon = Math.Abs(dLon)
            Dim dDist As Double = Math.Acos(Math.Sin(latP) * Math.Sin(latA) + Math.Cos(latP) * (Math.Cos(latA) * Math.Cos(dLon)))
            Return dDist * 6371 * 1000 / 1852
        Catch ex As Exception
            Form3.txtErr.Text = ex.ToString()
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Decodes the first line of key.dat from Base64 as UTF-8. If the text does not start with
    ''' "MED", only a warning is shown and the program keeps running. A missing file disables the
    ''' form and exits. Every path returns an empty string.
    ''' </summary>
    Function controlla_attivazione1(ByVal f As Form3)
        If (System.IO.File.Exists("key.dat")) Then
            Dim strKey As String
            Dim strRead As New System.IO.StreamReader("key.dat")
            strKey = strRead.ReadLine()
            strRead.Close()
            Dim bytes As Byte()
            bytes = Convert.FromBase64String(strKey)
            Dim spam As String
            spam = System.Text.Encoding.UTF8.GetString(bytes)
            If (Left(spam, 3) <> "MED") Then
                MsgBox("Chiave di attivazione non valida" & vbCrLf _
                   & vbCrLf _
                   & "Il programma funzionerà soltanto una volta che avrai scaricato la chiave definitiva" & vbCrLf _
                   & "chiave che potrai scaricare quando sarei diventato un pilota Volaria.")
            End If
        Else
            MsgBox("Chiave di attivazione non valida")
            f.Enabled = False
            Application.Exit()
        End If
        Return ""
    End Function
End Module
