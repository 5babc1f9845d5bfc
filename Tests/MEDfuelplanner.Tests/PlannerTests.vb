''' <summary>
''' Tests for the fuel planner window. Avvia writes apt.dat, aerei.txt and consumi.txt, clears the
''' recorded airline answers and drops the default Form1 instance, so each test gets a new form. It
''' then calls inizializza directly, which skips the licence check in Load.
''' </summary>
Public Class PlannerTests
    ''' <summary>
    ''' The planner as NorteNor starts it, behind the licence check, on apt.dat, aerei.txt and
    ''' consumi.txt written by the test; the airline's interface answers nothing.
    ''' </summary>
    Private Function Avvia(ParamArray args() As String) As Form1
        NewDataFolder()
        Interfaccia.Clear()
        AptDat.Write(Form1.Nrec)
        apt_cripta()
        ' The header line must survive a save (see the aerei.txt assertion below).
        IO.File.WriteAllText("aerei.txt", "cod;miglia_orarie;capienza_libbre" & vbCrLf & "320;450;42000" & vbCrLf & "738;460;46000" & vbCrLf)
        IO.File.WriteAllText("consumi.txt", "320;2500" & vbCrLf & "738;2600" & vbCrLf)
        ' Clearing the default instance makes the next Form1 reference build a new form.
        My.Forms.Form1 = Nothing
        Form1.inizializza(args)
        Return Form1
    End Function

    <Fact>
    Sub WithoutKeyTheProgramRefusesAndIsDisabled()
        NewDataFolder()
        My.Forms.Form1 = Nothing
        Dim seen = Answering(DialogResult.OK, Sub() controlla_attivazione1(Form1))
        Assert.Equal({"Chiave di attivazione non valida, devi essere un pilota Volaria per poter usare il programma!"}, seen)
        Assert.False(Form1.Enabled)
        Assert.False(IO.File.Exists("key.dat"))
    End Sub

    <Fact>
    Sub AircraftAndRouteFromTheCommandLineGiveDistanceTimeAndFuel()
        Dim f = Avvia("738", "LIRF", "LIML")
        Assert.Equal("", f.txtErr.Text)
        Assert.Equal("460", f.MigliaH.Text)
        Assert.Equal(46000D, f.FuelMaxLib.Value)
        ' 46000 / 2.2046 is about 20865 kg, the capacity shown in the output.
        Assert.Equal(46000 / Form1.CONV_LIBBRE, f.capienza_massima_kg, 3)
        Assert.Equal("2600", f.txtConsumo.Text)
        Assert.Equal("Distanza: 254 nm - Tempo: 00:33" & vbCrLf & "Carburante: 1435 kg (capienza 20865 kg)", f.txtOutput.Text)
    End Sub

    <Fact>
    Sub AnUnencryptedDatabaseIsReadAndEncryptedNotWiped()
        ' With no arguments only the database cycle runs; the decrypt below then yields the plain
        ' text to compare against.
        Avvia()
        apt_decripta()
        Dim plain = IO.File.ReadAllText("apt.dat")
        My.Forms.Form1 = Nothing
        Form1.inizializza({"738", "LIRF", "LIML"})
        Assert.StartsWith("Distanza: 254 nm", Form1.txtOutput.Text)
        ' Reading the plain file leaves it encrypted, and decrypting it gives back the same text,
        ' so no data is lost.
        Assert.NotEqual(plain, IO.File.ReadAllText("apt.dat"))
        apt_decripta()
        Assert.Equal(plain, IO.File.ReadAllText("apt.dat"))
    End Sub

    <Fact>
    Sub SavingWritesTheEditedAircraftAndConsumption()
        Dim f = Avvia("738", "LIRF", "LIML")
        f.MigliaH.Text = "470"
        f.FuelMaxLib.Value = 47000
        f.txtConsumo.Text = "2700"
        Clicca(f.ButtonSalva)
        ' Only the 738 line changes, to the edited speed and capacity, even though calcola was not
        ' run.
        Assert.Equal({"cod;miglia_orarie;capienza_libbre", "320;450;42000", "738;470;47000"}, IO.File.ReadAllLines("aerei.txt"))
        Assert.Equal({"320;2500", "738;2700"}, IO.File.ReadAllLines("consumi.txt"))
    End Sub

    <Fact>
    Sub UnknownAircraftOrAirportKeepsTheDefaults()
        ' An unknown aircraft keeps the defaults 0, 0 and 1, and the unknown arrival stops the
        ' plan.
        Dim f = Avvia("ZZZ", "LIRF", "XXXX")
        Assert.Equal("0", f.MigliaH.Text)
        Assert.Equal(0D, f.FuelMaxLib.Value)
        Assert.Equal("1", f.txtConsumo.Text)
        Assert.Equal("Aeroporto non presente nel database", f.txtOutput.Text)
    End Sub

    <Fact>
    Sub AirlineConsumptionOfflineKeepsTheDefault()
        Dim f = Avvia("738", "LIRF", "LIML")
        ' No answer is registered, so the request fails and the consumption falls back to 1.
        Clicca(f.ButtonConsumi)
        Assert.Equal("1", f.txtConsumo.Text)
        Assert.Equal("Nota: Il collegamento con l'interfaccia Volaria non sembra disponibile", f.txtErr.Text)
    End Sub

    <Fact>
    Sub AirlineConsumptionIsReadWithoutItsThousandsPoint()
        Dim f = Avvia("738", "LIRF", "LIML")
        Interfaccia.Answer("aggiorna_fuelplanner.asp?matr=CONSUMI&am=738", "2.650")
        Clicca(f.ButtonConsumi)
        Assert.Equal("2650", f.txtConsumo.Text)
        ' 1435 kg × 2650 / 2600 is about 1462 kg.
        Assert.Contains("Carburante: 1462 kg", f.txtOutput.Text)
    End Sub
End Class
