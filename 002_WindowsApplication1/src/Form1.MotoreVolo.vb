Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' *** MOTORE DEL VOLO ***
    ' StatusVolo: 0 nessun volo, 1 log avviato al gate, 2 rullaggio, 3 in volo, 4 pitstop (a terra
    ' lontano dalla destinazione), 5 atterrato, 6 al gate di destinazione, 7 volo chiuso

    ' Nessun volo in corso
    Private Sub TimerVolo0_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolo0.Tick
        ' Any status_fs other than 1 skips the tick.
        If status_fs <> 1 Then Exit Sub
        set_QNH()
        controllo_luci_transponder()
        controlli_CHK()
        aggiorna_labelFaseVolo()
    End Sub

    ' Volo in corso: fasi del volo e controlli
    Private Sub TimerVolo1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolo1.Tick
        If status_fs <> 1 Then Exit Sub
        Try
            ' fase keeps the state from the start of the tick, and comparing it at the end shows
            ' whether a transition happened.
            Dim fase As Short = StatusVolo
            ' This is read once so that every branch in this tick sees the same ground reading.
            Dim a_terra As Boolean = i.is_on_ground

            ' The ElseIf chain allows at most one transition per tick; releasing the parking brake
            ' after the log starts begins the taxi.
            If StatusVolo = 1 And Not i.isParkingBrake Then
                ' da qui get_pax restituisce i passeggeri registrati
                TotPax = get_pax()
                StatusVolo = 2
                Report_riga(codice("05-") & "Inizio rullaggio - real UTC time:    " & Format(Date.UtcNow, "dd/MM/yyyy HH:mm"))

            ElseIf (StatusVolo = 2 Or StatusVolo = 4) And Not a_terra Then
                ' The departure times are set only on the first take-off from taxi and not after a
                ' pitstop, so they span the whole flight; controlli_transponder measures its time
                ' from OraDpc.
                If StatusVolo = 2 Then
                    OraDfs = New Date(i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, i.getHourFsUTC, i.getMinuteFsUTC, 0, 0)
                    OraDpc = Date.UtcNow
                End If
                StatusVolo = 3
                Report_riga(codice("05-") & "Decollo - FS UTC time: " & i.getOrarioFsUTC & " - real UTC time:    " & Format(Date.UtcNow, "dd/MM/yyyy HH:mm"))

            ElseIf StatusVolo = 3 And a_terra Then
                touchDownRate = i.getVs
                ' Landing more than DIST_APT miles from the arrival coordinates counts as a
                ' pitstop, for example 12 miles out with DIST_APT 3; AndAlso skips Dist when
                ' coordinate_ok is False, and that case is treated as an arrival.
                If coordinate_ok() AndAlso Dist(i.getLat, i.getLon, latA, lonA) > DIST_APT Then
                    ' a terra lontano dalla destinazione: pitstop
                    StatusVolo = 4
                    TotalFuelAlPitStop = i.getTotalFuel
                    tmp_carburante = TotalFuelAlPitStop
                    Report_riga(codice("10-") & "Pitstop - atterraggio intermedio con rateo " & Format(touchDownRate, "0") & " ft/min")
                Else
                    StatusVolo = 5
                    OraAfs = New Date(i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, i.getHourFsUTC, i.getMinuteFsUTC, 0, 0)
                    OraApc = Date.UtcNow
                    Report_riga(codice("05-") & "Atterraggio - FS UTC time: " & i.getOrarioFsUTC & " - real UTC time:    " & Format(Date.UtcNow, "dd/MM/yyyy HH:mm"))
                    Report_riga(codice("10-") & "Touchdown rate: " & Format(touchDownRate, "0") & " ft/min")
                    controllo_danni_carrello(touchDownRate)
                    punti_touch()
                    ' Autonomy in hours is converted to minutes, so 0.75 h gives 45.
                    controllo_carburante(CInt(i.getAutonomia * 60))
                End If

            ElseIf StatusVolo = 5 And i.isParkingBrake Then
                StatusVolo = 6
                Report_riga(codice("05-") & "Arrivo al gate - real UTC time:    " & Format(Date.UtcNow, "dd/MM/yyyy HH:mm"))
            End If

            ' The speed, descent and transponder checks run only while airborne.
            If StatusVolo = 3 Then
                controllo_velocità_10000()
                controllo_discesa()
                controlli_transponder()
            End If

            controllo_luci_transponder()
            set_QNH()
            controlli_Voci_Hostess()
            controlli_CHK()
            aggiorna_labelFaseVolo()

            ' Only a change of state sends a radar entry and saves the flight, so ticks without a
            ' transition write nothing.
            If StatusVolo <> fase Then
                radar_entry(i, StatusVolo)
                salva_dati_volo()
            End If
        Catch ex As Exception
            log_errori_fs("ERRORE in TimerVolo1", ex.ToString)
        End Try
    End Sub

    ' Ogni 5 minuti: posizione al radar e, in crociera sopra i 10000 piedi, punto della traccia
    Private Sub TimerVolo2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolo2.Tick
        If status_fs <> 1 Then Exit Sub
        Try
            radar_entry(i, StatusVolo)
            ' getAlt is in feet, so a track point is added only above 10000 ft while airborne.
            If StatusVolo = 3 And i.getAlt > 10000 Then KML_battuta_traccia(i)
        Catch ex As Exception
            log_errori_fs("ERRORE in TimerVolo2", ex.ToString)
        End Try
    End Sub

    ' Ogni 15 minuti: salvataggio dei dati del volo
    Private Sub TimerVolo3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolo3.Tick
        ' There is no status_fs test here, so the save runs on every tick even without the
        ' simulator.
        salva_dati_volo()
    End Sub

End Class
