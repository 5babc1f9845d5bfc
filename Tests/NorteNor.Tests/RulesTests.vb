''' <summary>
''' Covers start rules for guest keys and the saving of a flight in progress to dati_volo.dat. The
''' file must be encrypted on disk, and a restarted Form1 resumes the flight from it. A file left in
''' plain text is loaded and encrypted again, while a file whose load fails is kept whole and
''' encrypted.
''' </summary>
Public Class RulesTests
    <Fact>
    Sub GuestKeysNeedAProvisionalNumberAndROMOrMILPilotsMayStartAtOnce()
        Dim f = Avvia()
        Piano(f)
        f.ACCESS = "Guest"
        Dim seen = Clicca(f.Button1, DialogResult.No)
        Assert.Equal({"Devi inserire la tua matricola provvisoria (prefisso MIL o ROM)"}, seen)

        ' A ROM prefix lets the next TimerAss tick enable Start Log and stop the timer.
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
        ' The saved value -120 does not appear as plain text, so the file is encrypted.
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

    Private Shared Function Riavvia() As Form1
        My.Forms.Form1 = Nothing
        Form1.inizializza()
        Ferma(Form1)
        Return Form1
    End Function

    ''' <summary>
    ''' The plain file starts with True, which an encrypted one does not.
    ''' </summary>
    Private Shared Function InChiaro() As Boolean
        Return IO.File.ReadAllText("dati_volo.dat").StartsWith("True")
    End Function

    ''' <summary>
    ''' A flight file left unencrypted (the program stopped before encrypting it) resumes; one whose
    ''' load fails is encrypted again, whole.
    ''' </summary>
    <Fact>
    Sub ASavedFlightIsNeverWipedNorLeftUnencrypted()
        Dim f = AvviaVolo()
        f.touchDownRate = -120
        salva_dati_volo()
        ' Leaves the file decrypted, as if the program stopped before encrypting it. The restart
        ' still resumes the flight and encrypts the file again.
        decripta_dati_volo()
        Assert.True(InChiaro())
        f = Riavvia()
        Assert.Equal(1, f.StatusVolo)
        Assert.Equal(-120.0, f.touchDownRate)
        Assert.False(InChiaro())

        decripta_dati_volo()
        Dim righe = IO.File.ReadAllLines("dati_volo.dat")
        ' An unreadable fourth line makes the load fail. The file is then encrypted again with
        ' every line unchanged.
        righe(3) = "non una data"
        IO.File.WriteAllLines("dati_volo.dat", righe)
        cripta_dati_volo()
        Riavvia()
        Assert.False(InChiaro())
        decripta_dati_volo()
        Assert.Equal(righe, IO.File.ReadAllLines("dati_volo.dat"))
    End Sub

    <Fact>
    Sub TheChecklistCannotBeTickedOnAFlightResumedInTheMiddleOfOne()
        Dim f = AvviaVoloInLinea()
        ' Saves a flight whose checklist is in the middle of a phase. After the restart the
        ' checkbox is enabled, but ticking it is refused and undone.
        f.CHK_mainfase = 2
        f.CHK_fase = 3
        salva_dati_volo()
        f = Riavvia()
        Clicca(f.Button12)
        Assert.True(Form3.CHK_checkbox.Enabled)
        Dim seen = Answering(DialogResult.OK, Sub() Form3.CHK_checkbox.Checked = True)
        Assert.Equal({"Checklist non attivabile in questa situazione"}, seen)
        Assert.False(Form3.CHK_checkbox.Checked)
    End Sub
End Class
