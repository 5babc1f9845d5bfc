' Builds a Google Earth KML file of a flight track in three stages. KML_init resets two temporary
' files: the first holds the KML header and the second starts empty. KML_battuta_traccia then
' appends each position sample to them, depending on the flight status. KML_chiusura joins both
' files with closing tags into the final file and appends a link between '#' marks, which
' KML_leggi and KML_http read back. Call init before any sample and chiusura before reading.
Imports System.IO
Imports NorteNorLIB

Module funzioni_KML
    ''' <summary>
    ''' The path is evaluated once, on first use of the module, so a later change to the report
    ''' identifier does not change the file name.
    ''' </summary>
    Private nFile = "File_Google_Earth/" & funzioni_report.Report_identificativo & "traccia_volo.kml"
    Private tmp1 = "File_Google_Earth/kml_temp_01.dat"
    Private tmp2 = "File_Google_Earth/kml_temp_02.dat"
    Private icon = "https://www.va-tracker.example/acars/image/ico_aereo.png"

    Sub KML_init()
        Try
            ' All three paths are relative to this folder, so it must exist before any writer
            ' opens.
            If Not System.IO.Directory.Exists("File_Google_Earth") Then System.IO.Directory.CreateDirectory("File_Google_Earth")
            ' Without append the writer truncates, so each track starts with a fresh header ending
            ' in an open coordinates tag.
            Dim sw = New StreamWriter(tmp1.ToString)
            sw.WriteLine(model01_A)
            sw.Close()
            ' Opening and closing at once leaves the second file empty.
            sw = New StreamWriter(tmp2.ToString)
            sw.Close()
        Catch ex As Exception
            log_errori_sys("ERRORE in inizializzazione file temporanei KML (KML_init)", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' battuta traccia volo su file KML
    ''' </summary>
    Public Sub KML_battuta_traccia(ByVal i As FSinterface)
        Dim lon As Double = i.getLon
        Dim lat As Double = i.getLat
        ' The factor 0.3048 turns feet into metres, for example 10000 becomes 3048.
        Dim alt As Double = i.getAlt * 0.3048
        Try
            ' Line points are recorded only while the status is between 2 and 5 inclusive.
            If Form1.StatusVolo >= 2 And Form1.StatusVolo <= 5 Then
                Dim sw = New StreamWriter(tmp1, True)
                ' A sample is skipped only when both latitude and longitude are exactly zero.
                If lat <> 0 Or lon <> 0 Then
                    ' KML coordinate order is longitude, latitude, altitude, with decimal points.
                    sw.WriteLine(String.Format(Globalization.CultureInfo.InvariantCulture, "{0},{1},{2}", lon, lat, alt))
                End If
                sw.Close()
            End If
            ' At status 3 the same sample is also written as a separate point placemark with a
            ' text description.
            If Form1.StatusVolo = 3 Then
                Dim sw = New StreamWriter(tmp2, True)
                If lat <> 0 Or lon <> 0 Then
                    sw.WriteLine(punto_ini())
                    ' The real time is the local clock, with hours and minutes padded to two
                    ' digits.
                    sw.WriteLine("time: " & i.getOrarioFsUTC & " real: " & Format$(DateTime.Now.Hour, "00") & ":" & Format$(DateTime.Now.Minute, "00"))
                    sw.WriteLine("hdg: " & Format$(i.GetHdg, "000") & " alt: " & Format(i.getAlt, 0) & " gs: " & Format(i.getGS, 0) & " ias: " & Format(i.getIAS, 0))
                    sw.WriteLine(punto_mid())
                    sw.WriteLine(String.Format(Globalization.CultureInfo.InvariantCulture, "{0},{1},{2}", lon, lat, alt))
                    sw.WriteLine(punto_end())
                End If
                sw.Close()
            End If
        Catch ex As Exception
            log_errori_sys("ERRORE in battuta radar KML (KML_battuta_traccia)", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' chiude il file della traccia
    ''' aggiunge l'hyperlink
    ''' </summary>
    Public Sub KML_chiusura(ByVal i As FSinterface)
        Try
            ' The label point is the plain mean of the stored start position and the current one,
            ' for example latitudes 40 and 42 give 41.
            Dim latC As Double = (Form1.latP + i.getLat) / 2D
            Dim lonC As Double = (Form1.lonP + i.getLon) / 2D
            Dim fl As Short = 0
            Dim flDirect As Double
            ' Non-IFR uses 2000. IFR multiplies the typed level by 16, so 120 gives 1920, and
            ' non-numeric text throws and falls back to 4000.
            If Form1.ComboTipo.Text <> "IFR" Then
                fl = 2000
            Else
                Try
                    fl = Form1.txtFL.Text * 16
                Catch ex As Exception
                    fl = 4000
                End Try
            End If
            Try
                ' The distance result is scaled by 1855 and increased by 100000, so 100 gives
                ' 285500. Any failure uses 300000.
                flDirect = funzioni_volo.Dist(Form1.latP, Form1.lonP, Form1.latA, Form1.lonA) * 1855 + 100000
            Catch ex As Exception
                flDirect = 300000
            End Try
            Dim sr = New StreamReader(tmp1.ToString)
            Dim s1 = sr.ReadToEnd
            sr.Close()
            sr = New StreamReader(tmp2.ToString)
            Dim s2 = sr.ReadToEnd
            sr.Close()
            Dim sw = New StreamWriter(nFile.ToString)
            sw.Write(s1)
            ' The placemarks must sit outside the LineString, so the second file follows the
            ' closing coordinates tag.
            sw.WriteLine(fine_coordinate())
            sw.Write(s2)
            sw.WriteLine(fine_kml())

            ' The '#' marks delimit the link after the closing kml tag, which is how KML_http
            ' finds it.
            sw.Write("#https://www.va-tracker.example/acars/tracker.asp?matr=" & Form1.txtMatr.Text & "&icaodep=" & Form1.txtIcaoDep.Text & "&icaoarr=" & Form1.txtIcaoArr.Text & "&lon=" & lonC.ToString(Globalization.CultureInfo.InvariantCulture) & "&lat=" & latC.ToString(Globalization.CultureInfo.InvariantCulture) & "&fl=" & fl & "&dist=" & flDirect.ToString(Globalization.CultureInfo.InvariantCulture) & "#")
            sw.Close()
        Catch ex As Exception
            log_errori_sys("ERRORE in funzione (KML_chiudi)", ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' funzione che restituisce il file della traccia
    ''' </summary>
    Public Function KML_leggi()
        Try
            Dim sr = New StreamReader(nFile.ToString)
            Dim s1 = sr.ReadToEnd
            sr.Close()
            ' Every '<' becomes '$' and every '>' becomes '£' in the returned text.
            Return Replace(Replace(s1, "<", "$"), ">", "£")
        Catch ex As Exception
            ' If the file cannot be read, a fixed string with one zero coordinate and a bare link
            ' is returned.
            Return "0,0,1000 #https://www.va-tracker.example/acars/tracker.asp#"
        End Try
    End Function

    ''' <summary>
    ''' funzione che restituisce l'hyperlink che sta in fondo al file
    ''' da inviare all' ACARS
    ''' </summary>
    Public Function KML_http()
        Try
            Dim condizione() As Char = {"#"}
            Dim sr = New StreamReader(nFile.ToString)
            Dim s1 = sr.ReadToEnd
            sr.Close()
            ' Element 1 is the text between the first and second '#'. With no '#' the index fails
            ' and an empty string is returned.
            Dim words As String() = s1.Split(condizione)
            Return words(1)
        Catch ex As Exception
            Return ""
        End Try
    End Function

#Region "modelli di testo file KML"
    ''' <summary>
    ''' modello per generazione file KML file KML
    ''' </summary>
    Public Function model01_A() As String
        ' The header stops right after the opening coordinates tag, because the samples in the
        ' first file continue it directly.
        Dim str As String = ""

        str &= "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>" & vbCrLf
        str &= "<kml xmlns=" & Chr(34) & "http://www.opengis.net/kml/2.2" & Chr(34) & ">" & vbCrLf
        str &= "<Document><name>KmlFile</name><Style id=" & Chr(34) & "yellowLineGreenPoly" & Chr(34) & "><LineStyle><color>ffffffdd</color><width>4</width></LineStyle>" & vbCrLf
        str &= "<PolyStyle><color>dd00dd00</color></PolyStyle></Style>" & vbCrLf
        str &= "<Placemark><name>VA Track</name><visibility>1</visibility><description>Traccia volo Compagnia</description>" & vbCrLf
        str &= "<styleUrl>yellowLineGreenPoly</styleUrl><LineString><extrude>1</extrude><tessellate>1</tessellate><altitudeMode>absolute</altitudeMode>>" & vbCrLf
        str &= "<coordinates>"

        Return str
    End Function
    ''' <summary>
    ''' Closes the coordinates, LineString and Placemark opened by model01_A.
    ''' </summary>
    Public Function fine_coordinate() As String
        Dim str As String = ""
        str &= "</coordinates></LineString></Placemark>"
        Return str
    End Function
    ''' <summary>
    ''' punto_ini, punto_mid and punto_end enclose each point: the description lines go between the
    ''' first two, and the coordinates go between the last two.
    ''' </summary>
    Public Function punto_ini() As String
        Dim str As String = ""
        str &= "<Placemark><description>"
        Return str
    End Function
    Public Function punto_mid() As String
        Dim str As String = ""
        str &= "</description><Style><IconStyle><Icon><href>" & icon & "</href></Icon><scale>0.7</scale></IconStyle></Style><Point><altitudeMode>absolute</altitudeMode><coordinates>"
        Return str
    End Function
    Public Function punto_end() As String
        Dim str As String = ""
        str &= "</coordinates></Point></Placemark>"
        Return str
    End Function
    ''' <summary>
    ''' Closes the Document and kml elements after all placemarks.
    ''' </summary>
    Public Function fine_kml() As String
        Dim str As String = ""
        str &= "</Document></kml>"
        Return str
    End Function
#End Region

End Module
