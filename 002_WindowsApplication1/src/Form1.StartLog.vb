' Starts and ends the flight log on the main form. START_LOG runs a fixed chain of checks: realism
' options, passenger load, form fields, guest matricola, parking brake, pilot lookup, simulator
' date, departure position and data download. Any failed check stops with a message and nothing is
' started. On success it writes the report header, records start times and fuel, and sets
' VoloInCorso = True and StatusVolo = 1. The button handlers then close the flight (StatusVolo =
' 7), send or save "report.dat", cancel the flight, or open pages and external programs.
Imports System.IO ' For file handling
Imports System.Runtime.InteropServices

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

#Region "gestione pagamenti voli"

    Sub START_LOG()
        Try
            ' The default name is kept only when status_linea is not 1; otherwise the lookup
            ' result replaces it, and the value "nn" is later treated as an unknown matricola.
            funzioni_volo.controlla_maxpax()
            Dim nomep As String = "Capitano"

            If status_linea = 1 Then nomep = interfaccia_medgest.nome_pilota()

            ' Each realism check exits before any label or flag is touched, so the user can enable
            ' the option and press start again.
            If Strings.Left(txtCodVolo.Text, 4) = "MSFS" And i.getFSNumber > 12 And i.getCrashDetectionFSX = 0 Then
                MsgBox("ATTENZIONE: Nei voli MSFSxxxx Devi attivare il realismo per poter iniziare il volo ")

                CreateObject("shell.application").open("https://www.va-portal.example/awards/TMMP2021/regolamento_realismo.asp")

                Exit Sub

            End If
            If i.getFSNumber > 12 And OrePilota > 100 And i.getCrashDetectionFSX = 0 Then
                MsgBox("MDA ATTENZIONE - Oltre le 100 ore di volo devi attivare le opzioni di realismo!")
                CreateObject("shell.application").open("https://www.va-portal.example/med2/regolamentopilota.htm#opzioni")

                Exit Sub
            End If

            LabelPax.Visible = True
            ' PaxNoLimit is used for every ratio below, while the labels show get_pax() against
            ' MaxPax.
            Dim PaxNoLimit As Integer = get_pax_nolimit()
            LabelPax.Text = "Pax: " & Format(get_pax(), "0") & "/" & MaxPax

            Form3.LabelPaxpan.Text = "Pax: " & Format(get_pax(), "0") & "/" & MaxPax

            ' Load checks only apply to economic passenger flights. Cargo and "RAD" are
            ' exempt. Each attempt starts without the load fine, so an attempt that a later
            ' check refuses leaves none behind.
            MultaPax = 0
            PuntiMulta = 0
            ' Fine and points only accumulate here; RAD and cargo flights get their own label text
            ' and colour further down, which overrides the colours set in this block.
            If is_gestione_economica() = True And chkCargo.CheckState = CheckState.Unchecked And txtAereo.Text <> "RAD" Then

                Form3.LabelPaxpan.ForeColor = Color.Yellow

                If PaxNoLimit = 0 Then
                    MsgBox("Attenzione! Non hai imbarcato nessun passeggero!")
                    LabelPaxWarning.Text = "Nessun Passeggero a bordo!!"
                    LabelPaxWarning.Visible = True
                    MultaPax = 300
                    PuntiMulta = PuntiMulta + 5
                    LabelPax.ForeColor = Color.Red
                    Form3.LabelPaxpan.ForeColor = Color.Red
                ElseIf (PaxNoLimit / MaxPax * 100) < 40 Then
                    LabelPaxWarning.Visible = True
                    MultaPax = 300
                    PuntiMulta = PuntiMulta + 5
                    LabelPax.ForeColor = Color.Red
                    Form3.LabelPaxpan.ForeColor = Color.Red
                Else
                    LabelPaxWarning.Visible = False
                End If

                ' The bonus band is open at both ends. 130 of 150 gives 86.7 and earns PuntiPax =
                ' 3, while exactly 80 % or 110 % does not.
                If (PaxNoLimit / MaxPax * 100) > 80 And (PaxNoLimit / MaxPax * 100) < 110 Then
                    PuntiPax = 3
                    LabelPax.ForeColor = Color.Lime
                    Form3.LabelPaxpan.ForeColor = Color.Lime
                End If
                ' Over capacity only warns and turns the label red; the start is not refused. For
                ' example, 170 of 150 gives 113 %, which misses the bonus band and triggers this
                ' message.
                If PaxNoLimit > MaxPax Then
                    LabelPax.ForeColor = Color.Red
                    MsgBox("Attenzione! Numero passeggeri superiore al consentito, il volo potrebbe essere respinto!")
                End If
            End If
            If Not is_gestione_economica() Then
                LabelPax.ForeColor = Color.Lime

                Form3.LabelPaxpan.ForeColor = Color.Lime
            End If
            If chkCargo.CheckState <> CheckState.Unchecked Then
                LabelPax.Text = "Volo Cargo"
                Form3.LabelPaxpan.Text = "Volo Cargo"

                LabelPax.ForeColor = Color.Beige

                Form3.LabelPaxpan.ForeColor = Color.Beige
            End If

            If txtAereo.Text = "RAD" Then
                Form3.LabelPaxpan.Text = "Raduno Medit"

                Form3.LabelPaxpan.ForeColor = Color.Blue
                LabelPax.Text = "Raduno Medit"
                LabelPax.ForeColor = Color.Blue

            End If

            ' The block counter value and the aircraft's average consumption are captured before
            ' field validation, so a later refusal still leaves these values set.
            BlockIni = Block.Value
            ConsumoMedioAereo = get_consumo(txtAereo.Text)
            controllo_consumi()

            ' The flight level must be exactly three characters unless the flight type is VFR. A
            ' blank aircraft name only blocks the start when is_online is true.
            If txtIcaoDep.Text.Length < 3 Or txtIcaoArr.Text.Length < 3 Or txtIcaoAlt.Text.Length < 3 _
            Or txtCodVolo.Text.Length < 6 Or txtMatr.Text.Length < 6 _
            Or (txtFL.Text.Length <> 3 And ComboTipo.Text <> "VFR") _
            Or txtRotta.Text.Length < 3 _
            Or txtCodVolo.Text = "NON VALIDO" _
            Or txtNomeDep.Text = "Codice aeroporto non presente sul database Mediterranea" _
            Or txtNomeArr.Text = "Codice aeroporto non presente sul database Mediterranea" _
            Or txtNomeAereo.Text = "Codice aereo non presente sul database Mediterranea" _
            Or (txtNomeAereo.Text = "" And is_online) _
            Then
                MessageBox.Show("Tutti i campi devono essere valorizzati correttamente", "NorteNor")
                Exit Sub
            End If

            ' Guest users must use a provisional matricola starting with ROM or MIL; any other
            ' prefix is refused.
            If ACCESS = "Guest" And Strings.Left(txtMatr.Text, 3) <> "ROM" And Strings.Left(txtMatr.Text, 3) <> "MIL" Then
                MessageBox.Show("Devi inserire la tua matricola provvisoria (prefisso MIL o ROM)", "NorteNor")
                Exit Sub
            End If

            ' All three messages end in the same refusal. The wording depends on the beacon menu
            ' option and on whether the engine type is "HELO".
            If i.isParkingBrake = False Then
                If MenuBeaconParkBreak.Checked = True Then
                    MessageBox.Show("Devi essere al gate con le luci Beacon spente per poter avviare il volo", "NorteNor")

                Else
                    If i.getEngineType = "HELO" Then
                        MessageBox.Show("Devi essere al gate con la batteria disinserita (Master Switch) per poter avviare il volo", "NorteNor")
                    Else
                        MessageBox.Show("Devi essere al gate con i freni di parcheggio inseriti per poter avviare il volo", "NorteNor")
                    End If
                End If

                Exit Sub
            End If

            If nomep = "nn" Then
                MessageBox.Show("La matricola " & txtMatr.Text & " non esiste sul database", "NorteNor")
                Exit Sub
            End If

            ' Any mismatch in day, month or year of the simulator UTC date refuses the start.
            ' Answering Yes only resets the date, so the user must press start again to pass this
            ' check.
            If i.getDayFsUTC <> get_day() Or i.getMonthFsUTC <> get_month() Or i.getYearFsUTC <> get_year() Then
                Dim act As MsgBoxResult

                act = MsgBox("Attenzione - la data UTC di FS non è corretta: " & i.getDateTimeFsUTC() & vbNewLine & "Vuoi impostarla automaticamente?", vbYesNo)
                If act = MsgBoxResult.Yes Then
                    i.SetDateNow()
                ElseIf act = MsgBoxResult.No Then

                End If
                Exit Sub
            End If

            If status_linea = 1 Then

                ' The position check runs only when status_linea is 1. Any distance above DIST_APT
                ' from latP/lonP refuses the start, and the expected coordinates are shown in
                ' LabelErr.
                If Dist(i.getLat(), i.getLon(), latP, lonP) > DIST_APT Then
                    MessageBox.Show("Attenzione - Non risulti posizionato all'apt di partenza", "NorteNor")
                    LabelErr.ForeColor = Color.Yellow
                    tmp = "AVVISO - Le coordinate di " & txtIcaoDep.Text & " Risultano " & conv_GD(latP, "LAT") & " " & conv_GD(lonP, "LON")
                    LabelErr.Text = tmp
                    Exit Sub
                End If
            End If

            ' Guests skip this prompt entirely. Choosing disconnected mode sets ECONOMIC = False
            ' and saves the flight data, while refusing closes the whole application.
            If (coordinate_ok() = False Or status_linea = 0) And ACCESS <> "Guest" Then

                If MsgBox("ATTENZIONE: Non è stato possibile scaricare alcuni dati." & vbNewLine &
                          "Vuoi continuare il volo in modalità sconnessa?" & vbNewLine, vbYesNo) =
                    vbYes Then
                    LabelErr.ForeColor = Color.Yellow
                    LabelErr.Text = "AVVISO - Il volo continuerà in mod. 'sconnessi alla rete' "
                    VoloSconnesso = True

                    ECONOMIC = False
                    salva_dati_volo()
                Else

                    MsgBox("MDA verrà chiuso, dovrai riavviarlo e ricompilare il piano con il modem connesso.")
                    Form2.Close()
                    Me.Enabled = False
                    Application.Exit()
                    Exit Sub

                End If
            Else
                LabelErr.ForeColor = Color.GreenYellow

                LabelErr.Text = "Report avviato - Have a safe flight " & nomep & "!"
                LabelCodGeneric.Visible = False
            End If

            LabelReport.Text = ""

            ' Code and timetable reconciliation needs a connection, so it is skipped in
            ' disconnected mode and when is_online is false.
            If Not VoloSconnesso And is_online Then

                Dim codice_ini As String
                Dim codice_ini_cod As String
                Dim codicesplit() As String
                codice_ini = leggi_codice_volo("all")

                interfaccia_medgest.leggi_orario_volo(codice_ini)
                If txtCodVolo.Text = "LIBERO" Then
                    ' OraTT.Year = 1 means the timetable lookup left the default date, i.e. no
                    ' scheduled time. Controllo_Orario is set only on this path, and it later
                    ' decides whether the takeoff window is announced.
                    If codice_ini <> "LIBERO" And OraTT.Year <> 1 Then

                        If MsgBox("Hai indicato 'LIBERO' per un volo in Timetable con orario definito." & vbNewLine & "Vuoi veramente eseguire il volo come LIBERO con perdita del compenso?" & vbNewLine &
                                  vbNewLine & "Rispondendo no verrà assegnato automaticamente il codice volo corretto", vbYesNo) = vbYes Then
                            Controllo_Orario = False
                        Else
                            txtCodVolo.Text = codice_ini
                            Controllo_Orario = True
                        End If

                    ElseIf codice_ini <> "LIBERO" Then
                        MsgBox("Hai indicato 'LIBERO' per un volo presente in Timtable." & vbNewLine &
                        "Il codice volo verrà assegnato automaticamente dal programma" & vbNewLine &
                        vbNewLine &
                        "Se esiste un altro codice per questo volo e vuoi utilizzarlo riavvia NorteNor e inserisci il nuovo codice" _
                        )
                        txtCodVolo.Text = codice_ini
                    End If
                End If

                ' The code is read again because txtCodVolo may have just been replaced with the
                ' timetable code above.
                Dim codice_med = leggi_codice_volo("all")

                If txtCodVolo.Text <> "LIBERO" Then

                    If codice_med <> txtCodVolo.Text Then

                        codice_ini_cod = interfaccia_medgest.leggi_codice_volo_cod()
                        ' The returned string is expected to hold at least two '#'-separated
                        ' parts: departure ICAO first, then arrival ICAO. The entered code is only
                        ' replaced when the route in the form differs from these.
                        codicesplit = codice_ini_cod.Split("#"c)
                        If txtIcaoDep.Text <> codicesplit(0) Or txtIcaoArr.Text <> codicesplit(1) Then

                            MsgBox("Il codice volo " & txtCodVolo.Text & " non sembra corretto per questa tratta." & vbNewLine &
                            "Il codice volo verrà aggioranto con il nuovo codice " & codice_med & vbNewLine & vbNewLine &
                            "Se esiste un altro codice per questo volo e vuoi utilizzarlo riavvia NorteNor e inserisci il nuovo codice"
                            )
                            txtCodVolo.Text = codice_med

                        End If
                    End If

                End If

                controllo_compatibilita_aereo()

            End If

            Report_intestazione(i)
            If VoloSconnesso Then
                Report_riga(codice("10-") & "Data Wanting  - Volo avviato in modalità sconnesso dalla rete")
            End If
            ' Seconds are forced to zero on the simulator time, so start times are kept to the
            ' minute.
            OraLfs = New Date(i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, i.getHourFsUTC, i.getMinuteFsUTC,
                              0, 0)

            OraLpc = Date.UtcNow
            ' DiffUtcFs is the offset in minutes from real UTC to simulator UTC. For example,
            ' simulator 10:05 against real 10:00 gives 5. A copy is kept in DiffUtcFs_tmp.
            DiffUtcFs = DateDiff("n", OraLpc, OraLfs)

            DiffUtcFs_tmp = DiffUtcFs

            Report_riga(codice("05-") & "Start log - real UTC time:    " & Format(OraLpc, "dd/MM/yyyy HH:mm"))

            ' ZFW is converted from pounds: 110000 lbs / 2.2 / 1000 shows 50.00 kg x1000. Fuel is
            ' printed as kg and multiplied by 2.2 for pounds, so 5000 kg shows 11000 lbs.
            Report_riga(codice("20-") & "ZFW: " & Format(i.getzfw / 2.2 / 1000, "#0.00") & " kg.x1000 (" & Format(i.getzfw, "###,###") & " lbs)" &
            ", start log Fuel: " & (CInt(i.getTotalFuel)).ToString("f0") & " kg (" & (i.getTotalFuel * 2.2).ToString("f0") & " lbs)")

            ' From here on the flight counts as running. StatusVolo = 1 is the state the closing
            ' handler later replaces with 7.
            operazioni_avvio_volo()
            VoloInCorso = True
            StatusVolo = 1
            radar_entry(i, 1)
            KML_init()

            ' The timetable time is read again with the final flight code, because the code may
            ' have been changed above.
            leggi_orario_volo(txtCodVolo.Text)

            Form3.BackColor = Color.Green
            Form3.Button1.Visible = False

            If OraTT.Year <> 1 And Controllo_Orario = True Then
                Dim OraDec1, OraDec2 As Date

                ' The takeoff window runs from 10 minutes before to 30 minutes after the scheduled
                ' time, so 14:00 gives 13:50 to 14:30.
                OraDec1 = (DateAdd("n", -10, OraTT))
                OraDec2 = (DateAdd("n", 30, OraTT))
                send_FSmessage("MDA - Dovrai decollare tra le " & Format(OraDec1.Hour, "00") & ":" & Format(OraDec1.Minute, "00") & " e le " & Format(OraDec2.Hour, "00") & ":" & Format(OraDec2.Minute, "00"))

            End If
        Catch ex As Exception
            ' Any exception during startup is only logged, so the flight may remain partly started
            ' depending on where it was raised.
            log_errori_fs("ERRORE in START_LOG", ex.ToString)

        End Try

    End Sub
#End Region

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Form2.Enabled = True
        Form2.Visible = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing is refused only when both conditions hold. Either StatusVolo = 6 or being on the
        ' ground is enough to continue.
        If StatusVolo <> 6 And i.isAlSuolo = False Then
            MessageBox.Show("Devi essere atterrato a destinazione per poter chiudere il volo", "NorteNor")
            Exit Sub
        End If

        If i.isParkingBrake = False Then
            If i.getEngineType = "HELO" Then
                MessageBox.Show("Devi essere al gate con la batteria disinserita (Master Switch) per poter chiudere il volo", "NorteNor")
            Else
                MessageBox.Show("Devi essere al gate con i freni di parcheggio inseriti per poter chiudere il volo", "NorteNor")
            End If
            Exit Sub
        End If

        ' Flight timers 1 to 3 are stopped and TimerVolo0 is started, and StatusVolo becomes 7
        ' before the final light and transponder checks run.
        TimerVolo1.Stop()
        TimerVolo2.Stop()
        TimerVolo3.Stop()

        TimerVolo0.Start()
        StatusVolo = 7
        controlli_light()
        controlli_transponder()

        ' The closing simulator time is stored to the minute, matching how the start time was
        ' stored in START_LOG.
        OraCfs = New Date(i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, i.getHourFsUTC, i.getMinuteFsUTC,
                              0, 0)

        OraCpc = Date.UtcNow

        Report_riga(codice("05-") & "Stop log  - real UTC time:    " & Format(OraCpc, "dd/MM/yyyy HH:mm"))
        ' The report is closed and the flight data saved before delete_dati_volo runs further
        ' down, so the saved state reflects the completed flight.
        Report_chiusura(i)

        VoloInCorso = False
        salva_dati_volo()
        KML_chiusura(i)
        LabelRadar.ForeColor = Color.GreenYellow
        LabelRadar.Text = "Volo completo, puoi andare nella sezione report e inviarlo"
        txtReport.Text = Report_leggi()
        aggiorna_labelFaseVolo()
        Button2.Enabled = False
        ' Sending becomes possible only after a successful close, which is the point where the
        ' report text is loaded into txtReport.
        Button3.Enabled = True

        ' PIREP data is saved only when the network combo shows IVAO, and this happens before the
        ' flight data is deleted.
        If comboOnLine.Text = "IVAO" Then
            pirep_salva_dati()

        End If
        delete_dati_volo()

        ' GUI data is removed only when menuDati is unchecked. The same rule applies when a flight
        ' is cancelled.
        If menuDati.CheckState = CheckState.Unchecked Then
            delete_gui()
        End If

        radar_entry(i, 11)

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CreateObject("shell.application").open("http://www.simcommunity.example/medgest3/radar/FSAcars_pilots.asp")

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Try
            interfaccia_medgest.fuel_planner_data()
            ' The string returned by fuel_planner_data is passed as the command-line argument of
            ' the external planner. Failures end the handler without any message.
            System.Diagnostics.Process.Start("MEDfuelplanner.exe", interfaccia_medgest.fuel_planner_data())

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim getstr_tmp As String = KML_http()
        Try
            ' The track link is opened only when it is longer than 30 characters and no flight is
            ' running.
            If Len(getstr_tmp) > 30 And Not VoloInCorso Then
                System.Diagnostics.Process.Start(getstr_tmp)

            Else

                MsgBox("La traccia del volo è disponibile dall'invio del report fino a quando non si inizia un nuovo volo.")

            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The fuel planner file is written only for flights whose departure and arrival differ.
        If txtIcaoDep.Text <> txtIcaoArr.Text Then fuel_planner_write()

        If File.Exists("report.dat") = True Then
            ' UBound greater than 9 means Report_splitta returned at least 11 entries; anything
            ' shorter counts as an incomplete report.
            If UBound(Report_splitta) > 9 Then
                LabelReport.Text = "Attendere - trasmissione in corso..."
                tmp = trasmetti_report()

                ' An empty result from trasmetti_report leaves the label showing the waiting text.
                ' Only a non-empty result saves the report locally and shows the returned status.
                If tmp <> "" Then
                    Dim rs = Report_salva()

                    If rs <> "" Then
                        MsgBox(rs)
                    End If
                    LabelReport.Text = tmp

                    Exit Sub
                End If
            Else
                LabelReport.Text = "Non è possibile spedire un report non completo"
                Exit Sub
            End If
        Else
            MsgBox("Il report non esiste. Che ti vuoi spedire?!?!?!!?")
            Exit Sub
        End If

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If File.Exists("report.dat") = True Then
            ' Saving as text uses the same existence check and the same 11-entry minimum as
            ' sending.
            If UBound(Report_splitta) > 9 Then
                tmp = Report_salva_txt()
                LabelReport.Text = tmp
            Else
                LabelReport.Text = "Non è possibile salvare un report non completo"
                Exit Sub
            End If
        Else
            MsgBox("Il report non esiste. Che ti vuoi salvare?!?!?!!?")
            Exit Sub
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        CreateObject("shell.application").open("https://www.va-portal.example/medgest3/lirf/FSAcars_report.asp")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim act As MsgBoxResult

        ' Cancelling clears the flight state, flight data and report, then closes both forms.
        act = MsgBox("Sei sicuro di voler annullare il volo? (MEDacas dovrà essere riavviato)", vbYesNo)
        If act = MsgBoxResult.Yes Then
            If menuDati.CheckState = CheckState.Unchecked Then
                delete_gui()
            End If

            VoloInCorso = False
            StatusVolo = 7
            delete_dati_volo()
            report_delete()
            Form2.Close()
            ' chiusura_immediata is set before Me.Close so that the close path can tell a
            ' cancellation apart from a normal exit.
            chiusura_immediata = True
            Me.Close()
            Exit Sub
        Else
            Exit Sub
        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Sending is attempted only when pirep_esiste reports saved data, which Button2 writes for
        ' IVAO flights.
        If pirep_esiste() Then
            pirep_invia()
        Else
            MsgBox("Dati pirep non esistenti!")
        End If

    End Sub

End Class
