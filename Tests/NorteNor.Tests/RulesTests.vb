Public Class RulesTests
    <Fact>
    Sub GuestKeysNeedAProvisionalNumberAndROMOrMILPilotsMayStartAtOnce()
        Dim f = Avvia()
        Piano(f)
        f.ACCESS = "Guest"
        Dim seen = Answering(DialogResult.No, Sub() CallPrivate(f, "Button1_Click", f.Button1, EventArgs.Empty))
        Assert.Equal({"Devi inserire la tua matricola provvisoria (prefisso MIL o ROM)"}, seen)

        f.txtMatr.Text = "ROM123"
        f.Button1.Enabled = False
        f.TimerAss.Enabled = True
        CallPrivate(f, "TimerAss_Tick", f.TimerAss, EventArgs.Empty)
        Assert.True(f.Button1.Enabled)
        Assert.False(f.TimerAss.Enabled)
    End Sub

    <Fact>
    Sub FlightDataSurviveEncryptedInDatiVolo()
        Dim f = AvviaVolo()
        f.touchDownRate = -120
        f.MultaDiscesa = 250
        salva_dati_volo()
        Assert.DoesNotContain("-120", IO.File.ReadAllText("dati_volo.dat"))
        f.touchDownRate = 0
        f.MultaDiscesa = 0
        f.StatusVolo = 0
        carica_dati_volo()
        Assert.Equal(-120.0, f.touchDownRate)
        Assert.Equal(250.0, f.MultaDiscesa)
        Assert.Equal(1, f.StatusVolo)
        Assert.Equal(5000.0, f.TotalFuelStart, 0)
    End Sub
End Class
