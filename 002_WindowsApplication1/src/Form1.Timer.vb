' Timer handlers for the form run recurring in-flight checks and background online refreshes.
' TimerVolo4 reads simulator values through the shared object i on each tick and compares them
' with form fields kept from earlier ticks, such as tmp_carburante, TotalFuelAlPitStop,
' DiffUtcFs_tmp, AircraftFS and TAS. It writes what it finds with Report_riga and persists with
' salva_dati_volo. TimerLinea changes its labels only when connectivity changes, using
' status_linea. TimerAutosave writes FSUIPC offsets and then processes them. TimerAss runs once at
' 5000 ms and then every 600000 ms, refreshing assignments, mail and news counts, unsent flights
' and pilot hours.
Imports System.Data.OleDb
Imports FSUIPC
Imports System.Threading

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TimerVolo4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerVolo4.Tick

        'CONTROLLI DA ESEGUIRE IN VOLO 
        ControlloRealismoFS2020(i)
        test_status_FS(i)

        ' Both labels are emptied on every tick, so text put there lasts only until the next tick
        ' unless something writes it again.
        LabelErr.Text = ""
        LabelReport.Text = ""
        controllo_consumi()

        Me.Text = get_intestazione()


        'CONTROLLI CARBURANTE ed altri controlli da eseguire in volo(7)           
        If VoloInCorso = True And status_fs = 1 Then


            'ATTERRAGGIO
            Try
                If StatusVolo = 3 Then

                    ' A zero baseline takes the current fuel, so on that first tick the difference
                    ' below is zero and nothing is reported.
                    If tmp_carburante = 0 Then tmp_carburante = i.getTotalFuel

                    tmp = date_diff(OraDpc, Date.UtcNow)
                    ' Exiting here skips everything after it for this tick, including the UTC,
                    ' aircraft, track and TAS checks.
                    If tmp = "00:00" Then Exit Sub

                    'controlli rabbocco
                    If i.getTotalFuel - tmp_carburante > 100 And control_block() = 0 And sw_carburante = 0 And i.getRadarAlt > 300 Then
                        ' The next test comes straight after this one, so a tick that sets the
                        ' flag also passes it. A single rise of more than 100 kg over the last
                        ' tick, with control_block() at 0 and radar altitude above 300, is
                        ' reported at once and the flag goes back to 0. Example: 5000 then 5150
                        ' reports 150 kg.
                        sw_carburante = 1
                    End If

                    If i.getTotalFuel - tmp_carburante > 100 And control_block() = 0 And sw_carburante = 1 And i.getRadarAlt > 300 Then
                        Report_riga(codice("10-") & "ATTENZIONE: rilevato un rabbocco carburante di " & i.getTotalFuel - tmp_carburante & " Kg in volo ")
                        playsound("rabbocco_carburante")
                        sw_carburante = 0
                    End If

                    ' The baseline moves on every tick, so each comparison sees only the change
                    ' since the previous tick. Refuelling that adds 100 kg or less per tick never
                    ' triggers.
                    tmp_carburante = i.getTotalFuel

                End If


                'PITSTOP - in bianco
                If StatusVolo = 4 And i.getEngineType = "JET" Then

                    ' JET engines need a rise of more than 50 kg since the last tick, and other
                    ' engine types more than 8 kg. The amount loaded is then measured from
                    ' TotalFuelAlPitStop, not from the per-tick baseline.
                    If i.getTotalFuel - tmp_carburante > 50 Then

                        ' Example: TotalFuelAlPitStop 2000 and a reading of 2060 add 60 kg to the
                        ' running total, and 2060 becomes the new pit-stop level.
                        TotalFuelImbarcato = TotalFuelImbarcato + (i.getTotalFuel - TotalFuelAlPitStop)

                        ' Kilograms are turned into pounds with the factor 2.2 and rounded to
                        ' whole numbers, so 2000 kg is shown as 4400 lbs.
                        Report_riga(codice("10-") & "Situazione carburante: " & TotalFuelAlPitStop.ToString("f0") & " Kg (" & (TotalFuelAlPitStop * 2.2).ToString("f0") & " lbs)" & vbCrLf & codice("10-") & "Effettuato rifornimento - carburante imbarcato: " & TotalFuelImbarcato.ToString("f0") & " Kg (" & (TotalFuelImbarcato * 2.2).ToString("f0") & " lbs)" & vbCrLf & codice("10-") & "Nuova situazione carburante: " & i.getTotalFuel.ToString("f0") & " Kg (" & (i.getTotalFuel * 2.2).ToString("f0") & " lbs)")

                        TotalFuelAlPitStop = i.getTotalFuel

                    End If

                    tmp_carburante = i.getTotalFuel

                    ' While in StatusVolo 4, the flight data is saved on every tick, whether or
                    ' not fuel was added.
                    salva_dati_volo()

                End If

                'PITSTOP - elicotteri/idro/turbo
                If StatusVolo = 4 And i.getEngineType <> "JET" Then

                    If i.getTotalFuel - tmp_carburante > 8 Then

                        TotalFuelImbarcato = TotalFuelImbarcato + (i.getTotalFuel - TotalFuelAlPitStop)

                        Report_riga(codice("10-") & "Situazione carburante: " & TotalFuelAlPitStop.ToString("f0") & " Kg (" & (TotalFuelAlPitStop * 2.2).ToString("f0") & " lbs)" & vbCrLf & codice("10-") & "Effettuato rifornimento - carburante imbarcato: " & TotalFuelImbarcato.ToString("f0") & " Kg (" & (TotalFuelImbarcato * 2.2).ToString("f0") & " lbs)" & vbCrLf & codice("10-") & "Nuova situazione carburante: " & i.getTotalFuel.ToString("f0") & " Kg (" & (i.getTotalFuel * 2.2).ToString("f0") & " lbs)")

                        TotalFuelAlPitStop = i.getTotalFuel

                    End If

                    tmp_carburante = i.getTotalFuel

                    salva_dati_volo()

                End If

            Catch ex As Exception

                ' A failure in any fuel step is only logged, and the checks below still run on
                ' this tick.
                log_errori_fs("ERRORE in TimerVolo4 (carburante)", ex.ToString)

            End Try


        End If

        If StatusVolo <> 4 Then
            'TUTTI TRANNE PITSTOP

            Try

                'BLOCCO IN CASO FINISCA IL CARBURANTE IN VOLO (in bianco)
                If VoloInCorso = True And status_fs = 1 Then
                    ' Only an exact zero counts as out of fuel. The report line is added again on
                    ' every tick while it stays zero.
                    If i.getTotalFuel = 0 Then
                        Report_riga(codice("10-") & "ATTENZIONE: sei rimasto senza carburante! Real UTC time:    " & Format(Date.UtcNow, "dd/MM/yyyy HH:mm"))
                    End If
                End If


                'CONTROLLO UTC JUMP
                If VoloInCorso = True And status_fs = 1 And menuSincronia.CheckState = CheckState.Checked Then

                    tmp = i.getDateTimeFsUTC

                    ' The simulator time is used only if its text is not empty and starts with
                    ' "20".
                    If tmp <> "" And Microsoft.VisualBasic.Left(tmp, 2) = "20" Then

                        Dim TmpDiffUtcFs As Long
                        ' The difference is in whole minutes (sim UTC minus real UTC). It is
                        ' compared with the baseline held in DiffUtcFs_tmp.
                        TmpDiffUtcFs = DateAndTime.DateDiff("n", Date.UtcNow, i.getDateTimeFsUTC)

                        ' With sync on, a drift of more than 10 minutes either way counts as a
                        ' jump. Example: baseline 0 and the sim now 15 minutes ahead gives 15 >
                        ' 10.
                        If (TmpDiffUtcFs - DiffUtcFs_tmp < -10) Or (TmpDiffUtcFs - DiffUtcFs_tmp > 10) Then

                            Dim dtmin As Date = DateAndTime.DateAdd("n", -(TmpDiffUtcFs - DiffUtcFs_tmp), i.getDateTimeFsUTC)
                            Dim dtfs As Date = i.getDateTimeFsUTC

                            ' The simulator clock is set to real UTC moved by DiffUtcFs minutes.
                            i.SetDateFS(DateAndTime.DateAdd("n", DiffUtcFs, Date.UtcNow))
                            Report_riga(codice("10-") & "Effettuata sincronia orario per probabile UTC Jump ")
                            salva_dati_volo()
                        End If

                    End If
                End If


                'CONTROLLO UTC JUMP NON SINCRONIZZATO
                If VoloInCorso = True And status_fs = 1 And menuSincronia.CheckState = CheckState.Unchecked And i.getAircraftFS <> "" Then

                    tmp = i.getDateTimeFsUTC

                    If tmp <> "" And Microsoft.VisualBasic.Left(tmp, 2) = "20" Then

                        Dim TmpDiffUtcFs As Long
                        TmpDiffUtcFs = DateAndTime.DateDiff("n", Date.UtcNow, i.getDateTimeFsUTC)

                        ' With sync off, the tolerance is 20 minutes, and the jump is only
                        ' reported and recorded, not corrected.
                        If (TmpDiffUtcFs - DiffUtcFs_tmp < -20) Or (TmpDiffUtcFs - DiffUtcFs_tmp > 20) Then

                            Dim dtmin As Date = DateAndTime.DateAdd("n", -(TmpDiffUtcFs - DiffUtcFs_tmp), i.getDateTimeFsUTC)
                            Dim dtfs As Date = i.getDateTimeFsUTC

                            ' dtmin is the sim time wound back by the jump. Example: sim at 14:40
                            ' after a +30 jump is reported as "da 14:10 a 14:40".
                            Dim stmin As String = Format(dtmin.Hour, "00") & ":" & Format(dtmin.Minute, "00")
                            Dim stfs As String = Format(dtfs.Hour, "00") & ":" & Format(dtfs.Minute, "00")
                            Report_riga(codice("10-") & "UTC Jump: risulta un cambio di orario da " & stmin & " a " & stfs)
                            UtcJump = True

                            ' Moving the baseline to the new offset stops the same jump from being
                            ' reported again on the next tick.
                            DiffUtcFs_tmp = DateAndTime.DateDiff("n", Date.UtcNow, dtfs)

                            salva_dati_volo()
                        End If

                    End If
                End If


                'CONTROLLO AEREO
                If AircraftFS <> i.getAircraftFS And i.getAircraftFS <> "" And StatusVolo <> 0 And StatusVolo <> 7 And status_fs = 1 Then

                    ' Storing the new name means each change is reported once. Changes are ignored
                    ' in StatusVolo 0 and 7.
                    AircraftFS = i.getAircraftFS
                    Report_riga(codice("10-") & "Effettuato cambio aereo: " & AircraftFS)

                End If


                'SALVATAGGIO TRACCIA IN CROCIERA e ALL'ARRIVO/PARK
                If (((StatusVolo = 3 And i.getAlt <= 10000) Or StatusVolo = 2 Or StatusVolo = 5)) And status_fs = 1 Then

                    ' Track points are recorded in StatusVolo 3 only at or below 10000, and in
                    ' StatusVolo 2 and 5 at any altitude.
                    KML_battuta_traccia(i)

                End If

            Catch ex As Exception

                log_errori_fs("ERRORE in TimerVolo4 (controlli volo)", ex.ToString)

            End Try


            'CONTROLLO CRASH DETECTION (7)
            If VoloInCorso = 1 And i.getFSVersion = "FSX" And i.getCrashDetectionFSX <> 1 And status_fs = 1 Then
                ' While the condition holds, the message and the report line repeat on every tick.
                send_FSmessage("MDA ATTENZIONE - Il 'crash detection' deve essere attivato dalle opzioni di realismo!")
                Report_riga(codice("10-") & "Il crash detection risulta disattivato. Il pilota ha ricevuto un avviso.")
            End If

            'CONTZROLLO VELOCITA' con sim in STBY
            If StatusVolo = 0 And i.isAlSuolo = False And i.getGS > 100 And status_fs = 1 Then
                ' This warns when the aircraft is airborne above 100 ground speed while StatusVolo
                ' is still 0.
                send_FSmessage("MDA - Haouuuuuu ma 'ndo vai???????? E lo start log?!?!?!?!!")
            End If

            'DETERMINAZIONE TAS MAX
            If StatusVolo = 3 And status_fs = 1 Then
                ' TAS keeps the highest value seen in StatusVolo 3 and is never lowered here.
                If i.getTAS > TAS Then
                    TAS = i.getTAS
                End If
            End If


        End If

    End Sub

    Private Sub TimerLinea_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Controllo LINEA (9testato)
        If Not is_online() And status_linea <> 0 Then
            LabelNote.ForeColor = Color.Red
            LabelNote.Text = "Nota: non risulti collegato a internet."
            ' status_linea stores the last state, 0 offline and 1 online, so each message is shown
            ' only when the state changes.
            status_linea = 0
        End If

        'Controllo 1a LINEA (9testato)
        If is_online() And status_linea <> 1 Then
            LabelNote.ForeColor = Color.GreenYellow
            LabelNote.Text = "Rilevata connessione a internet!"
            LabelErr.Text = ""
            status_linea = 1
        End If

        'controllo interfaccia menu FSX
        If StatusVolo = 3 Then
            ' menuAttivo is refreshed only while StatusVolo is 3.
            menuAttivo = i.isMenu
        End If

    End Sub

    'TIMER per gestione AUTOSAVE
    Private Sub TimerAutosave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAutosave.Tick

        If VoloInCorso = True And status_fs = 1 And menuAutosave.CheckState = CheckState.Checked Then

            ' The file name and save flag are set as offset values. Process on the "autosave"
            ' group then sends them. Any exception is swallowed, so a failed save leaves no trace.
            i.autosaveN.Value = "Autosave-NorteNor.flt "
            i.saveFile.Value = 1

            Try

                FSUIPCConnection.Process("autosave")

            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub TimerAss_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerAss.Tick

        'utenti VIP (2020 07 15)
        If Microsoft.VisualBasic.Left(txtMatr.Text, 3) = "ROM" Or Microsoft.VisualBasic.Left(txtMatr.Text, 3) = "MIL" Then
            Button1.Enabled = True
            Form3.Button1.Enabled = True
            ' Matricola prefixes "ROM" and "MIL" enable the buttons and stop this timer for good,
            ' skipping all the refreshes below.
            TimerAss.Enabled = False
            Exit Sub
        End If

        ' An interval of 5000 marks the first tick, because the interval is changed right after.
        ' If StatusVolo is not 0 on that tick, this block never runs.
        If TimerAss.Interval = 5000 And StatusVolo = 0 Then
            Button1.Enabled = True
            Form3.Button1.Enabled = True
            ControlloAllPaxModel()
        End If

        TimerAss.Interval = 600000

        aggiorna_assegnazioni()

        Dim url As String

        'Aggiornamento assegnazioni (dal 2019 05 17)


        url = "https://www.sellario.com/veldedor3/common/aggiorna_mail.asp?matr=" & txtMatr.Text

        ' The returned text is shown as a count. "0" clears the label, "1" uses the singular, and
        ' any other text is put in front of the plural wording.
        num_mail = leggi_https2(url)

        If num_mail = "0" Then
            LabelMail.Text = ""
        ElseIf num_mail = "1" Then
            LabelMail.Text = "1 mail non letta"
        Else
            LabelMail.Text = num_mail & " mail non lette"
        End If

        ' The mail browser reloads only when the count differs from the previous refresh.
        If num_mail <> num_mail_old Then
            num_mail_old = num_mail
            WebBrowser5.Refresh()
        End If

        url = "https://www.sellario.com/veldedor3/common/aggiorna_news.asp?matr=" & txtMatr.Text

        num_news = leggi_https2(url)

        If num_news = "0" Then
            LabelNews.Text = ""
        ElseIf num_news = "1" Then
            LabelNews.Text = "1 news non letta"
        Else
            LabelNews.Text = num_news & " news non lette"
        End If

        If num_news <> num_news_old Then
            num_news_old = num_news
            WebBrowser6.Refresh()
        End If


        'Controllo voli non spediti da interfaccia 
        url = "https://www.sellario.com/veldedor3/common/controllo_interfaccia.asp?matr=" & txtMatr.Text
        Dim result As String = leggi_https2(url)

        ' Only an exact "SI" shows the unsent-flight labels. Any other reply clears them.
        If result = "SI" Then
            LabelInter.Text = "Hai dei voli non spediti sull'interfaccia"
            LabelInter1.Text = "Vai all'interfaccia"
            LabelInter2.Text = "Cancellali"
        Else
            LabelInter.Text = ""
            LabelInter1.Text = ""
            LabelInter2.Text = ""

        End If

        'LETTURA INFO DA PAGINA MOVIMENTI IN VeldeDor
        get_ore_pilota()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 stays disabled until TimerAss enables it.
        START_LOG()
    End Sub

End Class
