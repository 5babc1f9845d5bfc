''' <summary>
''' Invokes Form1's menu handlers by reflection on a started, offline program. The checks cover the
''' two error logs, the simulator clock writes, and the absence of interface lookups while offline.
''' </summary>
Public Class MenuTests
    <Fact>
    Sub ResetLogsRewritesBothToTheirHeadersAndOpenLogsOpensThem()
        Dim f = Avvia()
        log_errori_sys("prova", "dettaglio")
        log_errori_fs("prova", "dettaglio")
        ' Reset leaves three lines in each log file, and the entry just written is gone.
        CallPrivate(f, "AzzeraLogToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(3, IO.File.ReadAllLines("ErroriSistema.txt").Length)
        Assert.Equal(3, IO.File.ReadAllLines("ErroriFS.txt").Length)
        Assert.DoesNotContain("prova", IO.File.ReadAllText("ErroriFS.txt"))
        CallPrivate(f, "ApriLogErroriSystemaToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' Opening a log passes its full path, which ShellApplication.Opened records last.
        Assert.Equal(IO.Path.GetFullPath("ErroriSistema.txt"), ShellApplication.Opened.Last())
        CallPrivate(f, "ApriLogErroriFSToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(IO.Path.GetFullPath("ErroriFS.txt"), ShellApplication.Opened.Last())
    End Sub

    <Fact>
    Sub DateAndTimeItemsSetTheSimulatorClock()
        Dim f = Avvia()
        Dim ora = Date.UtcNow
        ' Clock writes the year, the day of year and the hour and minute into simulator memory.
        ' Each handler below replaces only its own part of that time.
        Simulator.Clock(New Date(2020, 6, 1, 3, 4, 0))
        CallPrivate(f, "ImpostaDataCorrenteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' Current date keeps the simulator's 03:04 and puts in today's UTC date.
        Assert.Equal(Format(ora, "yyyy-MM-dd") & " 03:04:00", f.i.getDateTimeFsUTC)
        Simulator.Clock(New Date(2020, 6, 1, 3, 4, 0))
        CallPrivate(f, "ImpostaOrarioCorrenteToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        ' Current time keeps 2020-06-01 and puts in the real UTC hour and minute.
        Assert.Equal("2020-06-01 " & Format(Date.UtcNow, "HH:mm"), f.i.getDateTimeFsUTC.Substring(0, 16))
        Simulator.Clock(New Date(2020, 6, 1, 3, 4, 0))
        CallPrivate(f, "ImpostaDataToolStripMenuItem_Click", Nothing, EventArgs.Empty)
        Assert.Equal(Format(Date.UtcNow, "yyyy-MM-dd HH:mm"), f.i.getDateTimeFsUTC.Substring(0, 16))
    End Sub

    <Fact>
    Sub OfflineTheIcaoCodesLookNothingUp()
        Dim f = Avvia()
        Piano(f)
        f.txtNomeDep.Text = "come scritto"
        CallPrivate(f, "txtIcaoDep_LostFocus", Nothing, EventArgs.Empty)
        CallPrivate(f, "txtAereo_LostFocus", Nothing, EventArgs.Empty)
        Assert.Equal("come scritto", f.txtNomeDep.Text)
        Assert.Equal("Boeing 737-800", f.txtNomeAereo.Text)
        Assert.Equal(0.0, f.latP)
        ' No request whose query carries cod1= was made, so leaving the fields looked nothing up,
        ' and latP stays 0.
        Assert.DoesNotContain(Interfaccia.Requests, Function(r) r.RequestUri.Query.Contains("cod1="))
    End Sub
End Class
