Imports NorteNorLIB

Module funzioni_volo

    ' distanza in miglia nautiche
    Public Function Dist(ByVal latP As Double, ByVal lonP As Double, ByVal latA As Double, ByVal lonA As Double) As Double
        latP = latP * (Math.PI / 180) : lonP = lonP * (Math.PI / 180)
        latA = latA * (Math.PI / 180) : lonA = lonA * (Math.PI / 180)
        Dim dLon As Double = Math.Abs(lonP - lonA)
        ' Min evita l'arrotondamento sopra 1 tra due punti coincidenti
        Dim dDist As Double = Math.Acos(Math.Min(1, Math.Sin(latP) * Math.Sin(latA) + Math.Cos(latP) * (Math.Cos(latA) * Math.Cos(dLon))))
        Return dDist * 6371 * 1000 / 1852
    End Function

    ' passeggeri massimi dall'aircraft.cfg: carico utile (peso massimo meno peso a vuoto) in kg / 100 kg a pax
    Public Sub controlla_maxpax()
        Try
            Form1.MaxPax = CInt((get_cfg_dat("max_gross_weight") - get_cfg_dat("empty_weight")) / 2.2 / 100)
        Catch ex As Exception
            log_errori_fs("ERRORE in controlla_maxpax", ex.ToString)
        End Try
    End Sub

    ' tempo stimato (hh.mm) alla velocita' al suolo attuale
    Private Function tempo_stimato(ByVal i As FSinterface, ByVal lat As Double, ByVal lon As Double) As String
        Dim gs As Double = i.getGS
        If gs < 1 Then Return "--.--"
        Dim minuti As Long = CLng(Dist(i.getLat, i.getLon, lat, lon) / gs * 60)
        Return Format(minuti \ 60, "00") & "." & Format(minuti Mod 60, "00")
    End Function

    Public Function ETE(ByVal i As FSinterface) As String
        Return tempo_stimato(i, Form1.latA, Form1.lonA)
    End Function

    Public Function ETEalt(ByVal i As FSinterface) As String
        Return tempo_stimato(i, Form1.latT, Form1.lonT)
    End Function

    ' multa a carico del pilota per l'atterraggio duro: il 10% dei danni al carrello
    Public Function get_multa_pilota(ByVal touchDownRate As Double) As Double
        Return Form1.MultaDanniCarrello / 10
    End Function

    ' timer del volo in corso al posto di quello senza volo; ora si puo' chiudere il volo, non avviarne un altro
    Public Sub avvia_timer_volo()
        Form1.Button1.Enabled = False
        Form1.Button2.Enabled = True
        Form1.TimerVolo0.Stop()
        Form1.TimerVolo1.Start()
        Form1.TimerVolo2.Start()
        Form1.TimerVolo3.Start()
    End Sub

    ' avvio volo: timer di volo, carburante e aereo iniziali, bonus ancora validi
    Public Sub operazioni_avvio_volo()
        avvia_timer_volo()
        Form1.TotalFuelStart = Form1.i.getTotalFuel
        Form1.AircraftFS = Form1.i.getAircraftFS
        Form1.PuntiTransponder = 2
        Form1.PuntiLight = 2
        Form1.PuntiOverspeed = 2
        Form1.PuntiDiscesa = 2
        Form1.PuntiExtra = 2
        salva_dati_volo()
    End Sub

    ' posizione al radar della compagnia (1 = start log, 11 = stop log, le altre le fasi di volo)
    Public Sub radar_entry(ByVal i As FSinterface, ByVal fase As Integer)
        Try
            If Form1.status_linea <> 1 Or Form1.VoloSconnesso Then Exit Sub
            Dim risposta As String = leggi_https2("https://www.virtualairline.example/gest3/acars/radar_entry.asp?matr=" & Form1.txtMatr.Text & "&fase=" & fase _
                & "&lat=" & i.getLat.ToString(Globalization.CultureInfo.InvariantCulture) & "&lon=" & i.getLon.ToString(Globalization.CultureInfo.InvariantCulture) & "&alt=" & CInt(i.getAlt) & "&hdg=" & CInt(i.GetHdg) & "&gs=" & CInt(i.getGS) _
                & "&dep=" & Form1.txtIcaoDep.Text & "&arr=" & Form1.txtIcaoArr.Text & "&volo=" & Form1.txtCodVolo.Text)
            Form1.LabelRadar.Text = "Radar: " & risposta
        Catch ex As Exception
            log_errori_fs("ERRORE in radar_entry", ex.ToString)
        End Try
    End Sub

End Module
