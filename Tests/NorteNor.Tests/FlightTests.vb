''' <summary>
''' Flights driven through the simulator file and Form1's flight timers, each tick called as the
''' timer raises it; started online, so with the economic handling, unless a test starts one in
''' the disconnected mode.
''' </summary>
Public Class FlightTests
    Private f As Form1

    Sub New()
        Parti(AvviaVoloInLinea())
    End Sub

    Private Sub Parti(ByVal volo As Form1)
        f = volo
        ' The same fuel setup as FSinterfaceTests, which gives the 5000 kg start log seen in the
        ' reports.
        Poke(&HAEC, BitConverter.GetBytes(CShort(2)))
        Poke(&H918, BitConverter.GetBytes(2204.62))
        Poke(&H9B0, BitConverter.GetBytes(2204.62))
    End Sub

    Private Sub Tick(ByVal timer As String)
        ' Each timer handler is invoked by name, as a tick of that timer would run it.
        CallPrivate(f, timer & "_Tick", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Roll, take off, a climb sample at ias below 9500 ft, cruise, descent, touchdown at fpm, taxi, park.</summary>
    Private Sub Vola(ByVal ias As Double, ByVal fpm As Double, Optional ByVal latArr As Double = 45.445, Optional ByVal lonArr As Double = 9.2767)
        Simulator.Flags(True, False)
        Simulator.Speeds(20, 20, 0)
        Tick("TimerVolo1")
        ' Rolling on the ground at 20 kt sets status 2.
        Assert.Equal(2, f.StatusVolo)
        Tick("TimerVolo4")
        Simulator.Flags(False, False)
        Simulator.Position(42.0, 12.0, 3000)
        Simulator.Speeds(200, 200, 2000)
        Tick("TimerVolo1")
        ' Airborne and climbing sets status 3.
        Assert.Equal(3, f.StatusVolo)
        Simulator.Position(42.5, 11.5, 8000)
        ' The climb sample at 8000 ft is where a speed of 320 kt draws the overspeed fine.
        Simulator.Speeds(ias, ias, 1500)
        Tick("TimerVolo1")
        Simulator.Position(43.5, 10.8, 33000)
        Simulator.Speeds(280, 450, 0)
        Tick("TimerVolo1")
        Tick("TimerVolo2")
        Simulator.Position(45.0, 9.5, 5000)
        Simulator.Speeds(250, 250, -1500)
        Tick("TimerVolo1")
        Simulator.Position(latArr, lonArr, 400)
        Simulator.Flags(True, False)
        Simulator.Speeds(140, 140, fpm)
        ' Fuel drops from 5000 to 3000 kg, so 2000 kg are reported as consumed.
        Simulator.Fuel(3000)
        Tick("TimerVolo1")
    End Sub

    Private Sub ParcheggiaEChiudi()
        Simulator.Speeds(15, 15, 0)
        Tick("TimerVolo1")
        Tick("TimerVolo4")
        ' Status 5 is taxiing after landing, status 6 is parked with the parking brake set, and
        ' Button2 closes the flight to status 7.
        Assert.Equal(5, f.StatusVolo)
        Simulator.Flags(True, True)
        Simulator.Speeds(0, 0, 0)
        Tick("TimerVolo1")
        Assert.Equal(6, f.StatusVolo)
        Clicca(f.Button2)
        Assert.Equal(7, f.StatusVolo)
    End Sub

    <Fact>
    Sub GentleFlightHasNoFineAndTenTouchdownPoints()
        Vola(250, -80)
        ParcheggiaEChiudi()
        Assert.Equal(-80.0, f.touchDownRate, 0)
        ' A touchdown at -80 ft/min scores 10 points; at -900 it scores 0 and causes gear damage.
        Assert.Equal(10, f.PuntiTouch)
        Assert.Equal(0.0, get_multe())
        Dim report = f.txtReport.Text
        Assert.DoesNotContain("Multa", report)
        Assert.Contains("decollo " & Format(f.OraDfs, "HH:mm") & ", atterraggio " & Format(f.OraAfs, "HH:mm"), report)
        ' 8000 at 80 per seat means 100 passengers.
        Assert.Contains("Biglietti € 8000 (80 a pax)", report)
        Assert.Contains("Totale € 4130", report)
        Assert.Contains("Punteggio 26 - touchdown 10, condotta 16, multe 0", report)
    End Sub

    ''' <summary>Flown on an Italian system, whose numbers have a decimal comma.</summary>
    <Fact>
    Sub RoughFlightIsFinedForSpeedAndLandingAndItsTrackIsKept()
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        ' Under the Italian culture, the KML and the request checks below expect decimal points
        ' all the same.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Vola(320, -900)
            Assert.Equal(5, f.StatusVolo)
            Assert.NotEqual(DateTime.MinValue, f.OraAfs)
            ParcheggiaEChiudi()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        Dim report = f.txtReport.Text
        Assert.Contains("Multa di € 500 eccesso di velocità: 320 ktn a 8000 piedi", report)
        Assert.Contains("Rilevati danni al carrello per atterraggio duro €", report)
        Assert.Contains("Touchdown rate: -900 ft/min", report)
        Assert.Contains("Carburante: start log 5000 kg, imbarcato 0 kg, stop log 3000 kg, consumato 2000 kg", report)
        Assert.Contains("touchdown 0, condotta 14, multe 2", report)
        Assert.Equal(0, f.PuntiTouch)
        Dim kml = IO.File.ReadAllText("File_Google_Earth/MED071_traccia_volo.kml")
        Assert.Contains("12.2389,41.8003,", kml)
        Assert.Contains("10.8,43.5,", kml)
        Assert.Contains("9.2767,45.445,", kml)
        Assert.Matches("&lon=10\.75\d*&lat=43\.62\d*&fl=5280&dist=\d+(\.\d+)?$", KML_http())
        ' Phase 11 is the stop log, sent with the arrival position.
        Assert.Contains(Interfaccia.Requests, Function(r) System.Text.RegularExpressions.Regex.IsMatch(r.RequestUri.Query, "fase=11&lat=45\.44\d*&lon=9\.27\d*&"))
    End Sub

    <Fact>
    Sub DisconnectedFlightIsNotFined()
        ' A flight started in the disconnected mode skips the economic handling, so it gets no
        ' fines and no gear damage.
        Parti(AvviaVolo())
        Vola(320, -900)
        ParcheggiaEChiudi()
        Assert.DoesNotContain("Multa", f.txtReport.Text)
        Assert.DoesNotContain("Rilevati danni", f.txtReport.Text)
    End Sub

    <Fact>
    Sub OverloadedFlightEarnsOnlyTheSeatsItHas()
        Poke(&H3BFC, BitConverter.GetBytes(CInt(125000 * 256)))
        Vola(250, -80)
        ParcheggiaEChiudi()
        ' The load is capped at 110 passengers, and 110 × 80 = 8800.
        Assert.Contains("- pax 110", f.txtReport.Text)
        Assert.Contains("Biglietti € 8800 (80 a pax)", f.txtReport.Text)
    End Sub

    <Fact>
    Sub PitstopRefuelIsReportedOnce()
        Vola(250, -100, 43.0, 11.0)
        ' Landing at 43, 11, away from the destination, leaves status 4.
        Assert.Equal(4, f.StatusVolo)
        ' Fuel rises from 3000 to 4500 kg, a 1500 kg refuel; it is seen on two ticks but reported
        ' once.
        Simulator.Fuel(4500)
        Tick("TimerVolo4")
        Tick("TimerVolo4")
        Dim righe = Report_splitta().Where(Function(r) r.Contains("Effettuato rifornimento - carburante imbarcato: 1500 Kg")).ToList()
        Assert.Single(righe)
        Assert.Equal(1500.0, f.TotalFuelImbarcato, 0)
    End Sub

    <Fact>
    Sub UtcJumpIsReportedOnce()
        ' Moving the simulator clock 30 minutes ahead of real UTC sets UtcJump, and two ticks give
        ' a single report line.
        Simulator.Clock(Date.UtcNow.AddMinutes(30))
        Tick("TimerVolo4")
        Tick("TimerVolo4")
        Assert.Single(Report_splitta().Where(Function(r) r.Contains("UTC Jump: risulta un cambio di orario")))
        Assert.True(f.UtcJump)
    End Sub
End Class
