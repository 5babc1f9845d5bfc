Public Class RulesTests
    <Fact>
    Sub GuestKeysNeedAProvisionalNumberAndROMOrMILPilotsMayStartAtOnce()
        Dim f = Avvia()
        Piano(f)
        f.ACCESS = "Guest"
        Dim seen = Clicca(f.Button1, DialogResult.No)
        Assert.Equal({"Devi inserire la tua matricola provvisoria (prefisso MIL o ROM)"}, seen)

        f.txtMatr.Text = "ROM123"
        f.Button1.Enabled = False
        f.TimerAss.Enabled = True
        CallPrivate(f, "TimerAss_Tick", f.TimerAss, EventArgs.Empty)
        Assert.True(f.Button1.Enabled)
        Assert.False(f.TimerAss.Enabled)
    End Sub

    <Fact>
    Sub FlightInProgressSurvivesEncryptedAndResumesAtRestart()
        Dim f = AvviaVolo()
        f.touchDownRate = -120
        f.MultaDiscesa = 250
        salva_dati_volo()
        Assert.DoesNotContain("-120", IO.File.ReadAllText("dati_volo.dat"))
        My.Forms.Form1 = Nothing
        f = Form1
        f.inizializza()
        Assert.True(f.TimerVolo1.Enabled)
        Ferma(f)
        Assert.Equal(-120.0, f.touchDownRate)
        Assert.Equal(250.0, f.MultaDiscesa)
        Assert.Equal(1, f.StatusVolo)
        Assert.Equal(5000.0, f.TotalFuelStart, 0)
        Assert.False(f.Button1.Enabled)
        Clicca(f.Button2)
        Assert.Equal(7, f.StatusVolo)
        Assert.Contains("Stop log  - real UTC time:", f.txtReport.Text)
    End Sub
End Class
