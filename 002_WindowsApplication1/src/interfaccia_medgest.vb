' Interfaccia web della compagnia: ogni richiesta e' un GET sull'interfaccia, la risposta e' testo
' con i campi separati da #.
Module interfaccia_medgest

    Private Const INTERFACCIA As String = "https://www.airline.example/acars/interface.asp?pwd1=YOUR_PASSWORD&cod1="

    Public Function leggi_https2(ByVal strURL As String)

        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse
        Dim myReader As System.IO.StreamReader

        Try
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            myWebRequest = System.Net.WebRequest.Create(strURL)
            myWebResponse = myWebRequest.GetResponse
            myReader = New System.IO.StreamReader(myWebResponse.GetResponseStream)
            leggi_https2 = myReader.ReadToEnd()
            myReader.Close()

        Catch ex As Exception
            Form1.LabelErr.ForeColor = Color.Yellow
            Form1.LabelErr.Text = "Nota: Il collegamento con l'interfaccia della compagnia non sembra disponibile"
            leggi_https2 = "Non decodificato"
        End Try

    End Function

    Public Function nome_pilota() As String
        Return leggi_https2(INTERFACCIA & "pilota&cod2=" & Form1.txtMatr.Text)
    End Function

    ' orario di partenza in timetable del volo (OraTT), data di oggi
    Public Sub leggi_orario_volo(ByVal codice_volo As String)
        Try
            Form1.OraTT = CDate(Format(Date.UtcNow, "yyyy-MM-dd") & " " & leggi_https2(INTERFACCIA & "orario&cod2=" & codice_volo))
        Catch ex As Exception
            Form1.OraTT = Nothing
        End Try
    End Sub

    ' partenza e destinazione del codice volo: "DEP#ARR"
    Public Function leggi_codice_volo_cod() As String
        Return leggi_https2(INTERFACCIA & "volo&cod2=" & Form1.txtCodVolo.Text)
    End Function

    ' codice volo in timetable per la tratta con l'aereo dato, LIBERO se non c'e'
    Public Function leggi_codice_volo_i(ByVal aereo As String, ByVal tipo As String) As String
        Dim r As String = leggi_https2(INTERFACCIA & "codvolo&cod2=" & aereo & "&dep=" & Form1.txtIcaoDep.Text & "&arr=" & Form1.txtIcaoArr.Text & "&tipo=" & tipo)
        If r = "" Or r = "Non decodificato" Then Return "LIBERO"
        Return r
    End Function

    Public Function leggi_metar(ByVal icao As String) As String
        Return leggi_https2(INTERFACCIA & "metar&cod2=" & icao)
    End Function

    ' riga di comando del Fuel Planner: aereo, partenza, destinazione
    Public Function fuel_planner_data() As String
        Return Form1.txtAereo.Text & " " & Form1.txtIcaoDep.Text & " " & Form1.txtIcaoArr.Text
    End Function

    ' assegnazioni del pilota: "assegnazione 1#assegnazione 2"
    Public Sub aggiorna_assegnazioni()
        Try
            Dim ass() As String = leggi_https2(INTERFACCIA & "assegnazioni&cod2=" & Form1.txtMatr.Text).Split("#"c)
            Form1.LabelAss1.Text = ass(0)
            Form1.LabelAss2.Text = ass(1)
        Catch ex As Exception
        End Try
    End Sub

    ' ore di volo, grado e voli del pilota: "ore#grado#liberi#in attesa#totali"
    Public Sub get_ore_pilota()
        Form1.daystoend = Date.DaysInMonth(Date.UtcNow.Year, Date.UtcNow.Month) - Date.UtcNow.Day
        Form1.LabelGG1.Text = Form1.daystoend
        Try
            Dim dati() As String = leggi_https2(INTERFACCIA & "ore&cod2=" & Form1.txtMatr.Text).Split("#"c)
            Form1.OrePilota = CInt(dati(0))
            Form1.LabelGrado.Text = dati(1)
            Form1.LabelAssN.Text = dati(2)
            Form1.voli_pending1 = CLng(dati(3))
            Form1.LabelAssN01.Text = dati(3)
            Form1.LabelAssN02.Text = dati(4)
        Catch ex As Exception
        End Try
    End Sub

    ' l'aereo caricato nel simulatore deve essere compatibile con il codice aereo del piano
    Public Sub controllo_compatibilita_aereo()
        If leggi_https2(INTERFACCIA & "compatibilita&cod2=" & Form1.txtAereo.Text & "&fs=" & Form1.i.getAircraftFS) = "NO" Then
            Form1.LabelErr.ForeColor = Color.Yellow
            Form1.LabelErr.Text = "AVVISO - L'aereo del simulatore non sembra un " & Form1.txtAereo.Text
        End If
    End Sub

End Module
