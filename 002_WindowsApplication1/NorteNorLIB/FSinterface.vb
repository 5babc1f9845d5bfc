''' <summary>
''' Reads and sets the simulator through FSUIPC, at the offsets of the FSUIPC documentation, in the
''' units NorteNor works in: degrees, feet, knots, ft/min, kg (zfw in lbs), hPa, °C, UTC.
''' Every reading processes the offsets first, so it fails as FSUIPC does when no simulator runs.
''' </summary>
Public Class FSinterface
    ''' <summary>
    ''' Dividing a pound figure by LBS_PER_KG gives kilograms, as the fuel and payload getters do;
    ''' FEET_PER_METRE turns the metre-based readings into feet.
    ''' </summary>
    Private Const LBS_PER_KG As Double = 2.20462
    Private Const FEET_PER_METRE As Double = 3.28084

    ''' <summary>
    ''' These offsets are in FSUIPC's default group, so each FSUIPCConnection.Process() call
    ''' refreshes them all together and sends any value set since the last call; the getters below
    ''' scale the raw fixed-point figures.
    ''' </summary>
    Private lat As New Offset(Of Long)(&H560)
    Private lon As New Offset(Of Long)(&H568)
    Private alt As New Offset(Of Long)(&H570)
    Private radarAlt As New Offset(Of Integer)(&H31E4)
    Private gs As New Offset(Of Integer)(&H2B4)
    Private tas As New Offset(Of Integer)(&H2B8)
    Private ias As New Offset(Of Integer)(&H2BC)
    Private vs As New Offset(Of Integer)(&H2C8)
    Private hdg As New Offset(Of UInteger)(&H580)
    Private fuelLbs As New Offset(Of Integer)(&H126C)
    Private engines As New Offset(Of Short)(&HAEC)
    ''' <summary>
    ''' There is one fuel-flow offset per engine, for engines one to four in order; getFuelFlow sums
    ''' only as many as the engine count reports.
    ''' </summary>
    Private fuelFlow As Offset(Of Double)() = {New Offset(Of Double)(&H918), New Offset(Of Double)(&H9B0), New Offset(Of Double)(&HA48), New Offset(Of Double)(&HAE0)}
    Private zfw As New Offset(Of Integer)(&H3BFC)
    Private emptyWeight As New Offset(Of Integer)(&H1330)
    Private stations As New Offset(Of Integer)(&H13FC)
    Private engineType As New Offset(Of Byte)(&H609)
    Private title As New Offset(Of String)(&H3D00, 256)
    Private airPath As New Offset(Of String)(&H3C00, 256)
    Private fsPath As New Offset(Of String)(&H3E00, 256)
    Private fsVersion As New Offset(Of Short)(&H3308)
    Private crashAction As New Offset(Of Short)(&H830)
    Private zuluHour As New Offset(Of Byte)(&H23B)
    Private zuluMinute As New Offset(Of Byte)(&H23C)
    Private dayOfYear As New Offset(Of Short)(&H23E)
    Private year As New Offset(Of Short)(&H240)
    Private baro As New Offset(Of Short)(&H330)
    Private oat As New Offset(Of Short)(&HE8C)
    Private dewPoint As New Offset(Of Short)(&HE8E)
    Private windSpeed As New Offset(Of Short)(&HE90)
    Private windDirection As New Offset(Of UShort)(&HE92)
    Private surface As New Offset(Of Integer)(&H31E8)
    Private transponder As New Offset(Of Short)(&H354)
    Private spoiler As New Offset(Of Integer)(&HBD0)
    Private flaps As New Offset(Of Integer)(&HBDC)
    Private gear As New Offset(Of Integer)(&HBE8)
    Private doors As New Offset(Of Byte)(&H3367)
    Private battery As New Offset(Of Integer)(&H281C)
    Private lights As New Offset(Of Short)(&HD0C)
    Private leftBrake As New Offset(Of Short)(&HBC4)
    Private rightBrake As New Offset(Of Short)(&HBC6)
    Private parkingBrake As New Offset(Of Short)(&HBC8)
    Private onGround As New Offset(Of Short)(&H366)
    Private stall As New Offset(Of Byte)(&H36C)
    Private overspeed As New Offset(Of Byte)(&H36D)
    Private inMenu As New Offset(Of Byte)(&H3365)
    ' Saving the flight: the file name, then the request that saves it.
    Public autosaveN As New Offset(Of String)("autosave", &H3F04, 128)
    ''' <summary>
    ''' Both save offsets are in the "autosave" group, so the default Process() calls in this class
    ''' neither read nor write them; they reach the simulator only when that group is processed.
    ''' </summary>
    Public saveFile As New Offset(Of Integer)("autosave", &H3F00)

    ''' <summary>
    ''' These are bit masks within the lights word; SetLight sets or clears one of them and leaves
    ''' the other bits as read.
    ''' </summary>
    Private Const BEACON_LIGHT As Short = 2
    Private Const LANDING_LIGHT As Short = 4

    ''' <summary>
    ''' Process refreshes the whole default group before the value is returned, so an offset read
    ''' straight from .Value right afterwards is just as current, as in getFuelFlow and
    ''' getPathAircraftCfg_FSX.
    ''' </summary>
    Private Function Read(Of T)(ByVal o As Offset(Of T)) As T
        FSUIPCConnection.Process()
        Return o.Value
    End Function

    Private Function OnOff(ByVal b As Boolean) As String
        Return If(b, "ON", "OFF")
    End Function

    Public Function getLat() As Double
        ' Latitude is scaled so that a raw 10001750 × 65536 × 65536 gives 90°; half that raw value
        ' gives 45°, and a negative raw value gives negative degrees.
        Return Read(lat) * 90.0 / (10001750.0 * 65536.0 * 65536.0)
    End Function

    Public Function getLon() As Double
        ' A 2^64 span maps to 360°, so a raw 2^62 gives 90°.
        Return Read(lon) * 360.0 / (65536.0 * 65536.0 * 65536.0 * 65536.0)
    End Function

    Public Function getAlt() As Double
        ' The raw altitude is metres times 2^32, so a raw 1000 × 65536 × 65536 is 1000 m, returned
        ' as 3280.84 ft.
        Return Read(alt) / (65536.0 * 65536.0) * FEET_PER_METRE
    End Function

    Public Function getRadarAlt() As Double
        Return Read(radarAlt) / 65536.0 * FEET_PER_METRE
    End Function

    Public Function getIAS() As Double
        Return Read(ias) / 128.0
    End Function

    Public Function getTAS() As Double
        Return Read(tas) / 128.0
    End Function

    Public Function getGS() As Double
        ' Ground speed is metres per second times 65536, and 3600/1852 turns m/s into knots, so a
        ' raw 100 × 65536 gives about 194.4 kt.
        Return Read(gs) / 65536.0 * 3600.0 / 1852.0
    End Function

    Public Function getVs() As Double
        ' Vertical speed is metres per second times 256, and times 60 and FEET_PER_METRE gives
        ' ft/min, so a raw -768 (−3 m/s) gives about −590.6 ft/min with its sign kept.
        Return Read(vs) / 256.0 * 60.0 * FEET_PER_METRE
    End Function

    Public Function GetHdg() As Double
        Return Read(hdg) * 360.0 / (65536.0 * 65536.0)
    End Function

    Public Function getTotalFuel() As Double
        Return Read(fuelLbs) / LBS_PER_KG
    End Function

    ''' <summary>All engines together, kg per hour.</summary>
    Public Function getFuelFlow() As Double
        ' Math.Min keeps the loop inside the four-element array when the count reads higher, and a
        ' count of 0 or less skips the loop and gives 0. The fuelFlow values are current because
        ' Read(engines) has just processed them.
        Dim n = Math.Min(Read(engines), fuelFlow.Length)
        Dim pph As Double = 0
        For k = 0 To n - 1
            pph += fuelFlow(k).Value
        Next
        Return pph / LBS_PER_KG
    End Function

    ''' <summary>Hours of flight left at the present fuel flow; 0 with the engines stopped.</summary>
    Public Function getAutonomia() As Double
        Dim flow = getFuelFlow()
        ' This guards the division below, so no flow gives 0 hours rather than infinity; for
        ' example, 2000 kg at 1000 kg/h gives 2 hours.
        If flow <= 0 Then Return 0
        Return getTotalFuel() / flow
    End Function

    Public Function getPayload() As Double
        ' One Process refreshes both weights together; each is lbs times 256, so the difference
        ' divided by 256 is the payload in lbs before the kg conversion.
        FSUIPCConnection.Process()
        Return (zfw.Value - emptyWeight.Value) / 256.0 / LBS_PER_KG
    End Function

    ''' <summary>Zero fuel weight in lbs.</summary>
    Public Function getzfw() As Double
        Return Read(zfw) / 256.0
    End Function

    Public Function getStationNumber() As Integer
        Return Read(stations)
    End Function

    Public Function getEngineType() As String
        Select Case Read(engineType)
            Case 0 : Return "PISTON"
            Case 1 : Return "JET"
            Case 2 : Return "SAILPLANE"
            Case 3 : Return "HELO"
            Case 4 : Return "ROCKET"
            Case Else : Return "TURBOPROP"
        End Select
    End Function

    Public Function getAircraftFS() As String
        Return Read(title).Trim()
    End Function

    Public Function getFSNumber() As Integer
        Return Read(fsVersion)
    End Function

    Public Function getFSVersion() As String
        ' Codes 10 and 12 both map to "P3D", and any unlisted code returns "FS".
        Select Case getFSNumber()
            Case 7 : Return "FS2004"
            Case 8 : Return "FSX"
            Case 9 : Return "ESP"
            Case 10, 12 : Return "P3D"
            Case 11 : Return "FSX-SE"
            Case 13 : Return "MSFS"
            Case Else : Return "FS"
        End Select
    End Function

    ''' <summary>1 when the simulator acts on a crash, 0 when it ignores it.</summary>
    Public Function getCrashDetectionFSX() As Integer
        Return If(Read(crashAction) <> 0, 1, 0)
    End Function

    Public Function getDateTimeFsUTC() As String
        ' Each date getter calls DateFsUTC and so runs its own Process, which means two getters
        ' called in a row read the simulator twice.
        Return Format(DateFsUTC(), "yyyy-MM-dd HH:mm:ss")
    End Function

    Public Function getOrarioFsUTC() As String
        Return Format(DateFsUTC(), "HH:mm")
    End Function

    Public Function getYearFsUTC() As Integer
        Return DateFsUTC().Year
    End Function

    Public Function getMonthFsUTC() As Integer
        Return DateFsUTC().Month
    End Function

    Public Function getDayFsUTC() As Integer
        Return DateFsUTC().Day
    End Function

    Public Function getHourFsUTC() As Integer
        Return DateFsUTC().Hour
    End Function

    Public Function getMinuteFsUTC() As Integer
        Return DateFsUTC().Minute
    End Function

    Private Function DateFsUTC() As Date
        FSUIPCConnection.Process()
        ' One Process fills the year, day-of-year, hour and minute together; the date starts on 1
        ' January and adds dayOfYear − 1 days, so day 32 gives 1 February, and seconds are always
        ' 0.
        Return New Date(year.Value, 1, 1).AddDays(dayOfYear.Value - 1).AddHours(zuluHour.Value).AddMinutes(zuluMinute.Value)
    End Function

    ''' <summary>Altimeter setting, hPa.</summary>
    Public Function getBaro() As Double
        ' The setting is hPa times 16, so a raw 16212 reads 1013.25 hPa.
        Return Read(baro) / 16.0
    End Function

    Public Function getTemp() As Double
        Return Read(oat) / 256.0
    End Function

    Public Function GetTemperature() As Double
        Return getTemp()
    End Function

    Public Function GetDewPoint() As Double
        Return Read(dewPoint) / 256.0
    End Function

    Public Function GetWindSpeed() As Double
        Return Read(windSpeed)
    End Function

    Public Function GetWindDirection() As Double
        ' A 65536 span covers 360°, so a raw 16384 gives 90°.
        Return Read(windDirection) * 360.0 / 65536.0
    End Function

    Public Function getSurface() As Integer
        Return Read(surface)
    End Function

    ''' <summary>The squawk code, four digits.</summary>
    Public Function GetTransp() As String
        ' The squawk is stored one digit per hex nibble, so formatting as four hex digits prints
        ' the code directly; a raw &H7000 gives "7000".
        Return Read(transponder).ToString("X4")
    End Function

    Public Function getFlaps() As String
        Return OnOff(Read(flaps) > 0)
    End Function

    Public Function getGear() As String
        Return OnOff(Read(gear) > 0)
    End Function

    ''' <summary>"ARM" when armed, "ON" when deployed.</summary>
    Public Function getSpoiler() As String
        Dim v = Read(spoiler)
        ' The 4800 test must come before the > 0 test, because 4800 is also positive and would
        ' otherwise report "ON".
        If v = 4800 Then Return "ARM"
        Return OnOff(v > 0)
    End Function

    Public Function getDoors() As String
        Return If(Read(doors) = 0, "CLOSE", "OPEN")
    End Function

    Public Function getBattery() As String
        Return OnOff(Read(battery) <> 0)
    End Function

    Public Function getBeacon() As String
        Return OnOff((Read(lights) And BEACON_LIGHT) <> 0)
    End Function

    ''' <summary>"ON" while a wheel brake is pressed.</summary>
    Public Function getBrake() As String
        FSUIPCConnection.Process()
        Return OnOff(leftBrake.Value > 0 Or rightBrake.Value > 0)
    End Function

    Public Function isParkingBrake() As Boolean
        Return Read(parkingBrake) <> 0
    End Function

    Public Function is_on_ground() As Boolean
        Return Read(onGround) <> 0
    End Function

    Public Function isAlSuolo() As Boolean
        Return is_on_ground()
    End Function

    Public Function isOverspeed() As Boolean
        Return Read(overspeed) <> 0
    End Function

    Public Function isStalled() As Boolean
        Return Read(stall) <> 0
    End Function

    Public Function isMenu() As Boolean
        Return Read(inMenu) <> 0
    End Function

    ''' <summary>aircraft.cfg beside the aircraft's .air file.</summary>
    Public Function getPathAircraftCfg() As String
        Return IO.Path.Combine(IO.Path.GetDirectoryName(Read(airPath)), "aircraft.cfg")
    End Function

    ''' <summary>As getPathAircraftCfg, where the .air path is given from the simulator's folder.</summary>
    Public Function getPathAircraftCfg_FSX() As String
        Dim cfg = getPathAircraftCfg()
        ' fsPath.Value needs no Process of its own, because the Read inside getPathAircraftCfg has
        ' just refreshed the default group it belongs to.
        Return IO.Path.Combine(fsPath.Value, cfg)
    End Function

    Public Sub SetDateFS(ByVal d As Date)
        ' Setting the four values only queues them, and the single Process at the end writes them
        ' together; the date's seconds are dropped.
        year.Value = d.Year
        dayOfYear.Value = d.DayOfYear
        zuluHour.Value = d.Hour
        zuluMinute.Value = d.Minute
        FSUIPCConnection.Process()
    End Sub

    Public Sub SetDateNow()
        SetDateFS(Date.UtcNow)
    End Sub

    Public Sub SetLL(ByVal stato As String)
        SetLight(LANDING_LIGHT, stato)
    End Sub

    Public Sub SetBeacon(ByVal stato As String)
        SetLight(BEACON_LIGHT, stato)
    End Sub

    Private Sub SetLight(ByVal bit As Short, ByVal stato As String)
        ' Reading the lights word first lets the change touch only the given bit: "ON" sets it
        ' with Or, any other text clears it with And Not, and Process writes the result.
        Dim v = Read(lights)
        lights.Value = If(stato = "ON", v Or bit, v And Not bit)
        FSUIPCConnection.Process()
    End Sub
End Class
