Imports FSUIPC
Imports NorteNorLIB

Module funzioni_varie

    ' Messaggi mostrati nel simulatore: il testo, poi i secondi di visualizzazione (negativi: scorrevole)
    Private msgTesto As New Offset(Of String)("messaggi", &H3380, 128)
    ''' <summary>
    ''' Both offsets belong to the "messaggi" group, so Process("messaggi") writes text and duration
    ''' in the same exchange without touching other groups.
    ''' </summary>
    Private msgDurata As New Offset(Of Short)("messaggi", &H32FA)

    Public Sub log_errori_sys(ByVal titolo As String, ByVal dettaglio As String)
        ' Each entry is three lines: UTC timestamp with title, the detail, and a separator.
        ScriviLogErroriSys(DateTime.UtcNow.ToString() & " - " & titolo)
        ScriviLogErroriSys(dettaglio)
        ScriviLogErroriSys("*************************************************************************")
    End Sub

    Public Sub log_errori_fs(ByVal titolo As String, ByVal dettaglio As String)
        ScriviLogErroriFS(DateTime.UtcNow.ToString() & " - " & titolo)
        ScriviLogErroriFS(dettaglio)
        ScriviLogErroriFS("*************************************************************************")
    End Sub

    Private Sub messaggio_FS(ByVal testo As String, ByVal secondi As Short)
        Try
            ' Both values are set before Process, which sends them together; any exception is
            ' logged and the message is dropped.
            msgTesto.Value = testo
            msgDurata.Value = secondi
            FSUIPCConnection.Process("messaggi")
        Catch ex As Exception
            log_errori_fs("ERRORE in invio messaggio al simulatore", ex.ToString)
        End Try
    End Sub

    Public Sub send_FSmessage(ByVal testo As String)
        messaggio_FS(testo, 10)
    End Sub

    Public Sub send_FSmessage_scroll(ByVal testo As String)
        messaggio_FS(testo, -10)
    End Sub

    Public Sub controllo_consumi()
        Form1.LabelConsumo.Text = "Consumo medio aereo: " & Form1.ConsumoMedioAereo & " kg/h"
        Form1.LabelConsumo.Visible = True
        Form3.LabelConsumo.Text = Form1.LabelConsumo.Text
    End Sub

    ' 1 quando il pilota ha cambiato il block fuel dichiarato allo start log
    Public Function control_block()
        ' Returns 1 or 0 rather than a Boolean; e.g. Block 5000 against BlockIni 4800 gives 1, and
        ' equal values give 0.
        If Form1.Block.Value <> Form1.BlockIni Then Return 1
        Return 0
    End Function

    Public Sub test_status_FS(ByVal i As FSinterface)
        Try
            ' Open throws when no simulator is reachable; getFSVersion sits in the same Try, so a
            ' failure there also counts as not connected and the connection is closed again.
            FSUIPCConnection.Open()
            Form1.LabelVER.Text = "Il tuo simulatore e': " & i.getFSVersion
            Form1.status_fs = 1
            Form1.LabelFS.ForeColor = Color.GreenYellow
            Form1.LabelFS.Text = "Simulatore collegato"
        Catch ex As Exception
            Form1.status_fs = 0
            Form1.LabelFS.ForeColor = Color.Red
            Form1.LabelFS.Text = "Simulatore non collegato"
            FSUIPCConnection.Close()
        End Try
    End Sub

    ' collegati quando il sito della compagnia risponde
    Public Function is_online() As Boolean
        Try
            ' Any failure, including an HTTP error status, which GetResponse raises as a
            ' WebException, counts as offline; the response is closed at once to free the
            ' connection.
            System.Net.WebRequest.Create("https://www.virtualairline.example/").GetResponse().Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ' gradi decimali in gradi, primi e secondi: N 41° 48' 01''
    Public Function conv_GD(ByVal valore As Double, ByVal tipo As String) As String
        Dim emisfero As String
        If tipo = "LAT" Then
            ' The sign picks the hemisphere and Math.Abs drops it, e.g. -12.5 with tipo "LON"
            ' gives W 12° 30' 00''; any tipo other than "LAT" is treated as longitude.
            emisfero = If(valore < 0, "S", "N")
        Else
            emisfero = If(valore < 0, "W", "E")
        End If
        ' Rounding to whole seconds before splitting keeps the seconds below 60: 41.8003 gives
        ' 150481 s, then 41°, 2881 s left, 48' and 01''.
        Dim secondi As Long = CLng(Math.Abs(valore) * 3600)
        Return emisfero & " " & (secondi \ 3600) & "° " & Format((secondi Mod 3600) \ 60, "00") & "' " & Format(secondi Mod 60, "00") & "''"
    End Function

    Public Function date_diff(ByVal da As Date, ByVal a As Date) As String
        ' DateDiff with "n" counts whole minutes, turned into hours and back, e.g. 90 minutes
        ' gives 1.5 and "01:30".
        Return crea_ore_da_num(DateDiff("n", da, a) / 60)
    End Function

    Public Function crea_ore_da_num(ByVal ore As Double) As String
        ' CLng rounds to the nearest minute, e.g. 2.255 hours is 135.3 minutes and "02:15"; hours
        ' above 99 print with more digits.
        Dim minuti As Long = CLng(ore * 60)
        Return Format(minuti \ 60, "00") & ":" & Format(minuti Mod 60, "00")
    End Function

    Public Function get_day() As Integer
        Return Date.UtcNow.Day
    End Function

    Public Function get_month() As Integer
        Return Date.UtcNow.Month
    End Function

    Public Function get_year() As Integer
        Return Date.UtcNow.Year
    End Function

    Public Function get_intestazione() As String
        Return "NorteNor " & Form1.VERSIONE & " - " & Form1.txtMatr.Text
    End Function

    Public Function coordinate_ok() As Boolean
        ' A point counts as missing only when both its coordinates are exactly 0; the result is
        ' True only when neither latP/lonP nor latA/lonA is missing.
        Return Not (Form1.latP = 0 And Form1.lonP = 0) And Not (Form1.latA = 0 And Form1.lonA = 0)
    End Function

    Public Sub controlli_light()
        ' Come per il transponder: PuntiLight = 2 e' il bonus ancora valido
        Try
            If Not is_gestione_economica() Then Exit Sub
            ' Setting PuntiLight to 0 makes both conditions false afterwards, so each flight loses
            ' the light bonus and writes its "$$-" line at most once; salva_dati_volo follows each
            ' change.
            If Form1.StatusVolo = 3 And Form1.PuntiLight = 2 And Form1.Beacon = 0 Then
                Form1.PuntiLight = 0
                Report_riga(codice("$$-") & "no-bonus luci: Beacon spento durante il volo")
                salva_dati_volo()
            End If
            If Form1.StatusVolo = 7 And Form1.PuntiLight = 2 And Form1.LandingLight = 1 Then
                Form1.PuntiLight = 0
                Report_riga(codice("$$-") & "no-bonus luci: Luci di atterraggio accese allo stop log")
                salva_dati_volo()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in controlli_light", ex.ToString)
        End Try
    End Sub

    Public Sub aggiorna_labelFaseVolo()
        Dim fasi() As String = {"nessun volo", "al gate", "rullaggio", "in volo", "pitstop", "atterrato", "al gate di destinazione", "volo chiuso"}
        ' StatusVolo must be 0 to 7 to index this array.
        Form1.LabelStatus.Text = "Fase Volo: " & fasi(Form1.StatusVolo)
    End Sub

    ' Annunci della hostess (sound/hostess_ITA_3.wav ...), uno per fase di volo
    Public Sub gestisci_voci_hostess()
        ' ScalettaVociHostess keeps the highest status already announced, so an announcement plays
        ' only when StatusVolo rises above it, e.g. going from 5 back to 3 plays nothing; with
        ' LANG_VociHostess "ITA" and status 5 the sound is "hostess_ITA_5".
        If Form1.ScalettaVociHostess < Form1.StatusVolo Then
            Form1.ScalettaVociHostess = Form1.StatusVolo
            playsound("hostess_" & Form1.LANG_VociHostess & "_" & Form1.StatusVolo)
        End If
    End Sub

    ' Con MSFS il realismo (crash detection) e' richiesto nei voli MSFS e oltre le 100 ore
    Public Sub ControlloRealismoFS2020(ByVal i As FSinterface)
        Try
            ' Needs a running flight, a connected simulator, getFSNumber above 12 and crash
            ' detection 0, plus a flight code starting "MSFS" or more than 100 pilot hours; no
            ' flag is kept, so the message and report line repeat on each call while this holds.
            If Form1.VoloInCorso And Form1.status_fs = 1 And i.getFSNumber > 12 And i.getCrashDetectionFSX = 0 _
                And (Strings.Left(Form1.txtCodVolo.Text, 4) = "MSFS" Or Form1.OrePilota > 100) Then
                send_FSmessage("MDA ATTENZIONE - Le opzioni di realismo devono restare attive!")
                Report_riga(codice("10-") & "Opzioni di realismo disattivate durante il volo.")
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in ControlloRealismoFS2020", ex.ToString)
        End Try
    End Sub

    ' Senza stazioni di carico il modello non porta passeggeri
    Public Sub ControlloAllPaxModel()
        Try
            ' AndAlso skips getStationNumber when not connected; the warning is only ever shown
            ' here, never hidden.
            If Form1.status_fs = 1 AndAlso Form1.i.getStationNumber = 0 Then
                Form1.LabelPaxWarning.Text = "(ATTENZIONE! il modello non ha stazioni di carico per i pax)"
                Form1.LabelPaxWarning.Visible = True
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in ControlloAllPaxModel", ex.ToString)
        End Try
    End Sub

End Module
