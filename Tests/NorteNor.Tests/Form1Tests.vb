''' <summary>
''' Drives Form1 end to end through the Pilota helpers. Each fact starts the program in a new data
''' folder, with the simulator memory parked at Fiumicino and no interface answers. It then clicks
''' buttons or invokes private handlers by reflection, and checks labels, flight status, report
''' lines, data files and simulator memory read back with Peek. Ferma stops the form timers after
''' steps that start them, so only the test moves the program on. FuelPlannerTests checks the
''' consumption file written on sending and the command line of the planner launched as a separate
''' process.
''' </summary>
Public Class Form1Tests
    <Fact>
    Sub WithoutKeyTheProgramRefusesAndIsDisabled()
        NewDataFolder()
        ' Clearing My.Forms.Form1 makes the next use of Form1 build a new instance, so the
        ' activation check runs in the new folder, where no key.dat exists.
        My.Forms.Form1 = Nothing
        Dim seen = Answering(DialogResult.OK, Sub() controlla_attivazione(Form1))
        Assert.Equal({"Chiave di attivazione non valida"}, seen)
        Assert.False(Form1.Enabled)
        Assert.False(IO.File.Exists("key.dat"))
    End Sub

    <Fact>
    Sub StartLogOfflineRefusesAnIncompletePlanThenStartsDisconnected()
        ' Avvia ticks TimerLinea once while the interface answers nothing. The simulator is seen
        ' (status_fs 1), but the program stays offline.
        Dim f = Avvia()
        Assert.Equal("Nota: non risulti collegato a internet.", f.LabelNote.Text)
        Assert.Equal("Simulatore collegato", f.LabelFS.Text)
        Assert.Equal(1, f.status_fs)
        Assert.False(f.Button2.Enabled)
        Assert.False(Visibile(f.LabelTouchAndGo))
        f.ATTIVATouchAndGoToolStripMenuItem.PerformClick()
        Assert.True(f.TouchAndGO And Visibile(f.LabelTouchAndGo))

        Piano(f)
        ' An empty route makes the plan incomplete. Start Log refuses it and StatusVolo stays 0.
        f.txtRotta.Text = ""
        Dim seen = Clicca(f.Button1, DialogResult.No)
        Assert.Equal({"Tutti i campi devono essere valorizzati correttamente"}, seen)
        Assert.Equal(0, f.StatusVolo)

        Piano(f)
        ' Answering Yes accepts the disconnected mode. The only message is the warning that some
        ' data could not be downloaded, because no interface request is answered.
        seen = Clicca(f.Button1, DialogResult.Yes)
        Ferma(f)
        Assert.Single(seen)
        Assert.StartsWith("ATTENZIONE: Non è stato possibile scaricare alcuni dati.", seen(0))
        Assert.Equal(1, f.StatusVolo)
        Assert.True(f.VoloInCorso And f.VoloSconnesso)
        Assert.False(f.Button1.Enabled)
        Assert.True(f.Button2.Enabled)
        ' Report lines begin with a two-digit code. The ZFW line shows the 110000 lbs that Park
        ' writes at 0x3BFC, stored times 256.
        Dim righe = Report_splitta()
        Assert.Contains(righe, Function(r) r.StartsWith("05-") And r.Contains("Start log - real UTC time:"))
        Assert.Contains(righe, Function(r) r.StartsWith("20-") And r.Contains("ZFW: 50.00 kg.x1000 (110,000 lbs), start log Fuel: 5000 kg"))
        Assert.Contains(righe, Function(r) r.StartsWith("10-") And r.Contains("Data Wanting"))
        ' Fuel(5000) stores CInt(5000 * 2.20462) = 11023 lbs. Reading that back gives about
        ' 4999.95 kg, which equals 5000 at precision 0.
        Assert.Equal(5000.0, f.TotalFuelStart, 0)
    End Sub

    <Fact>
    Sub DecliningTheDisconnectedModeClosesWithoutStartingTheLog()
        Dim f = Avvia()
        Piano(f)
        Dim seen = Clicca(f.Button1, DialogResult.No)
        ' Declining the disconnected mode gives a second message announcing the close. The form is
        ' disabled and no report.dat is written.
        Assert.Equal(2, seen.Count)
        Assert.StartsWith("MDA verrà chiuso", seen(1))
        Assert.False(f.Enabled)
        Assert.Equal(0, f.StatusVolo)
        Assert.False(f.VoloInCorso)
        Assert.False(IO.File.Exists("report.dat"))
    End Sub

    <Fact>
    Sub StopLogNeedsTheParkingBrakeThenClosesTheReport()
        Dim f = AvviaVolo()
        ' Writes on-ground 1 and parking brake 0 at 0x0BC8. Stop Log refuses with one message and
        ' the status stays 1.
        Simulator.Flags(True, False)
        Dim seen = Clicca(f.Button2)
        Assert.Equal({"Devi essere al gate con i freni di parcheggio inseriti per poter chiudere il volo"}, seen)
        Assert.Equal(1, f.StatusVolo)

        ' With the brake at 32767 and fuel lowered to 3000 kg, Stop Log shows no message and
        ' reaches status 7. The report records 5000 - 3000 = 2000 kg used, with nothing boarded.
        Simulator.Flags(True, True)
        Simulator.Fuel(3000)
        seen = Clicca(f.Button2)
        Ferma(f)
        Assert.Empty(seen)
        Assert.Equal(7, f.StatusVolo)
        Assert.False(f.VoloInCorso)
        Assert.Contains("Stop log  - real UTC time:", f.txtReport.Text)
        Assert.Contains("Carburante: start log 5000 kg, imbarcato 0 kg, stop log 3000 kg, consumato 2000 kg", f.txtReport.Text)
        Assert.Contains("Punteggio ", f.txtReport.Text)
        Assert.Contains("Totale € ", f.txtReport.Text)
        Assert.False(IO.File.Exists("dati_volo.dat"))
        Assert.True(UBound(Report_splitta) > 9)
    End Sub

    <Fact>
    Sub ReportIsSavedSentAndTheFlightCancelled()
        Dim f = AvviaVolo()
        ' Before Stop Log, Send and Save refuse through LabelReport, not through a message.
        Clicca(f.Button3)
        Assert.Equal("Non è possibile spedire un report non completo", f.LabelReport.Text)
        Clicca(f.Button7)
        Assert.Equal("Non è possibile salvare un report non completo", f.LabelReport.Text)

        Clicca(f.Button2)
        ' The saved copy lands under Report with a name starting with pilot and flight code, and
        ' its text equals report.dat.
        Clicca(f.Button7)
        Assert.StartsWith("Report salvato in Report/MED071_MED123_", f.LabelReport.Text)
        Assert.Equal(IO.File.ReadAllText("report.dat"), IO.File.ReadAllText(f.LabelReport.Text.Substring("Report salvato in ".Length)))
        ' Offline, sending only shows the waiting text, because no interface request is answered.
        Dim seen = Clicca(f.Button3)
        Assert.Empty(seen)
        Assert.Equal("Attendere - trasmissione in corso...", f.LabelReport.Text)

        ' A second AvviaVolo leaves both data files on disk. Button5 answered Yes deletes both and
        ' sets chiusura_immediata.
        f = AvviaVolo()
        Assert.True(IO.File.Exists("dati_volo.dat") And IO.File.Exists("report.dat"))
        Clicca(f.Button5, DialogResult.Yes)
        Assert.False(IO.File.Exists("dati_volo.dat") Or IO.File.Exists("report.dat"))
        Assert.True(f.chiusura_immediata)
    End Sub

    <Fact>
    Sub PanelAndGaugeShowAndSetTheSimulator()
        Dim f = Avvia()
        Clicca(f.Button10)
        Ferma(Form2)
        ' Form2's timer is stopped, so the test reads the simulator with one explicit tick.
        ' Latitude 41.8003 gives 0.8003 * 60 = 48.018 minutes, and 0.018 * 60 = 1.08 seconds,
        ' shown as 48' 01''.
        CallPrivate(Form2, "Timer2_Tick", Nothing, EventArgs.Empty)
        Assert.Equal("Tot Fuel     : 5000", Form2.Label8.Text)
        Assert.Equal("Alt    : 00015", Form2.LabelAlt.Text)
        Assert.Equal("N 41° 48' 01''", Form2.LabelLat.Text)

        Clicca(f.Button12)
        Assert.True(Form3.Visible)
        ' The transponder button writes its message text into simulator memory at 0x3380.
        Clicca(Form3.ButtonTransp)
        Assert.Equal(1, f.Transponder)
        Assert.Equal("MDA - Transponder Mode: Ta-Ra", Text.Encoding.ASCII.GetString(Peek(&H3380, 29)))
        Clicca(Form3.ButtonLL)
        Clicca(Form3.ButtonBeacon)
        Assert.Equal(1, f.LandingLight)
        Assert.Equal(1, f.Beacon)
        ' After landing light and beacon are both switched on, the short at 0x0D0C reads 6.
        Assert.Equal(6, BitConverter.ToInt16(Peek(&HD0C, 2), 0))
        Clicca(Form3.ButtonCHK)
        Assert.Equal("Before Start Checklist 0", Form3.txtCHK.Text)
    End Sub

    <Fact>
    Sub OptionsAndPlanSurviveARestartUnlessTheClosedPlanIsNotKept()
        Dim f = Avvia()
        Piano(f)
        f.menuAutosave.Checked = True
        ' Closing with Yes saves the options and plan. The new Form1 gets them back from
        ' carica_NorteNor_ini and carica_gui.
        Answering(DialogResult.Yes, Sub() CallPrivate(f, "Form1_FormClosing", f, New FormClosingEventArgs(CloseReason.UserClosing, False)))
        My.Forms.Form1 = Nothing
        carica_NorteNor_ini()
        carica_gui()
        Assert.True(Form1.menuAutosave.Checked)
        Assert.Equal("LIML", Form1.txtIcaoArr.Text)

        ' After a flight is stopped, closing with Yes leaves no gui.dat, so the closed plan does
        ' not come back.
        f = AvviaVolo()
        Clicca(f.Button2)
        Answering(DialogResult.Yes, Sub() CallPrivate(f, "Form1_FormClosing", f, New FormClosingEventArgs(CloseReason.UserClosing, False)))
        Assert.False(IO.File.Exists("gui.dat"))
    End Sub

    <Fact>
    Sub AutosaveRunsFromTheStartAndSavesTheFlightOnlyWhenChecked()
        Avvia()
        ' Builds a fresh Form1 and initializes it directly. This shows the autosave timer running
        ' at start every 180000 ms (3 minutes), before any timer is stopped.
        My.Forms.Form1 = Nothing
        Dim f = Form1
        f.inizializza()
        Assert.True(f.TimerAutosave.Enabled)
        Assert.Equal(180000, f.TimerAutosave.Interval)
        Ferma(f)
        CallPrivate(f, "TimerLinea_Tick", Nothing, EventArgs.Empty)
        Piano(f)
        Clicca(f.Button1, DialogResult.Yes)
        Ferma(f)
        CallPrivate(f, "TimerAutosave_Tick", f.TimerAutosave, EventArgs.Empty)
        ' While the menu item is unchecked, a tick leaves the 132 bytes at 0x3F00 all zero. Once
        ' it is checked, the tick writes 1 there and the file name at 0x3F04.
        Assert.Equal(New Byte(131) {}, Peek(&H3F00, 132))
        f.menuAutosave.Checked = True
        CallPrivate(f, "TimerAutosave_Tick", f.TimerAutosave, EventArgs.Empty)
        Assert.Equal(1, BitConverter.ToInt32(Peek(&H3F00, 4), 0))
        Assert.StartsWith("Autosave-NorteNor.flt ", Text.Encoding.ASCII.GetString(Peek(&H3F04, 128)))
    End Sub
End Class

Public Class FuelPlannerTests
    <Fact>
    Sub SendLogWritesTheFlightConsumptionForThePlanner()
        Dim f = AvviaVolo()
        Simulator.Fuel(3000)
        Clicca(f.Button2)
        ' 80 minutes between OraLfs and OraCfs with 2000 kg used gives 2000 / 80 * 60 = 1500 kg
        ' per hour. That value replaces the 2600 that Avvia wrote for type 738, and the 320 line
        ' is kept.
        f.OraLfs = f.OraCfs.AddMinutes(-80)
        Clicca(f.Button3)
        Assert.Equal({"320;2500", "738;1500"}, IO.File.ReadAllLines("consumi.txt"))
    End Sub

    <Fact>
    Sub FuelPlannerStartsThePlannerWithTheFlightsAircraftAndAirports()
        Dim f = Avvia()
        Piano(f)
        ' Copies the planner built by the other project into the working folder, where Button9
        ' launches it.
        Dim planner = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../003_WindowsApplication1/src/bin/Debug/net48/MEDfuelplanner.exe")
        IO.File.Copy(planner, "MEDfuelplanner.exe")
        Clicca(f.Button9)
        Dim cmd As String = ""
        ' Polls /proc up to 50 times at 100 ms, about five seconds. It reads each command line
        ' with its NUL separators turned into spaces, skips this test's own process and kills the
        ' planner once found.
        For n = 1 To 50
            For Each d In IO.Directory.GetDirectories("/proc")
                ' Processes can exit or deny access while they are read; any failure just skips
                ' that entry.
                Try
                    Dim c = IO.File.ReadAllText(d & "/cmdline").Replace(Chr(0), " ")
                    If c.Contains("MEDfuelplanner.exe") And IO.Path.GetFileName(d) <> Process.GetCurrentProcess().Id.ToString() Then
                        cmd = c
                        Process.GetProcessById(CInt(IO.Path.GetFileName(d))).Kill()
                    End If
                Catch
                End Try
            Next
            If cmd <> "" Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The arguments are the aircraft type, the departure and the arrival from the plan.
        Assert.EndsWith("MEDfuelplanner.exe 738 LIRF LIML ", cmd)
    End Sub
End Class
