''' <summary>
''' Tests for FSinterface against a simulator memory file. The constructor makes a fresh data folder
''' and parks the aircraft at Fiumicino at 15 ft on the ground, with its parking brake set. Each
''' test pokes raw bytes into the file and checks the value FSinterface reads back, or writes
''' through FSinterface and peeks at the bytes.
''' </summary>
Public Class FSinterfaceTests
    ''' <summary>
    ''' The test framework builds a new instance, and so a freshly parked simulator, for each test.
    ''' </summary>
    Private ReadOnly i As FSinterface

    Sub New()
        NewDataFolder()
        Simulator.Park()
        i = New FSinterface
    End Sub

    <Fact>
    Sub PositionAndAltitude()
        Assert.Equal(41.8003, i.getLat, 4)
        Assert.Equal(12.2389, i.getLon, 4)
        Assert.Equal(15.0, i.getAlt, 1)
        Assert.Equal(15.0, i.getRadarAlt, 1)
    End Sub

    <Fact>
    Sub SpeedsAndHeading()
        Simulator.Speeds(250, 300, -1500)
        ' The heading is written as 90/360 of a full 32-bit turn, which reads back as 90 degrees.
        Poke(&H580, BitConverter.GetBytes(CUInt(90.0 / 360.0 * 65536.0 * 65536.0)))
        Assert.Equal(250.0, i.getIAS, 1)
        Assert.Equal(275.0, i.getTAS, 1)
        Assert.Equal(300.0, i.getGS, 1)
        Assert.Equal(-1500.0, i.getVs, 0)
        Assert.Equal(90.0, i.GetHdg, 1)
    End Sub

    <Fact>
    Sub FuelAndWeights()
        Poke(&HAEC, BitConverter.GetBytes(CShort(2)))
        Poke(&H918, BitConverter.GetBytes(2204.62))
        Poke(&H9B0, BitConverter.GetBytes(2204.62))
        Poke(&HA48, BitConverter.GetBytes(9999.0))
        Poke(&H13FC, BitConverter.GetBytes(7))
        Assert.Equal(5000.0, i.getTotalFuel, 0)
        Assert.Equal(2000.0, i.getFuelFlow, 1)
        ' 2.5 matches 5000 kg of fuel over a flow of 2000 kg/h.
        Assert.Equal(2.5, i.getAutonomia, 2)
        Assert.Equal(110000.0, i.getzfw, 1)
        ' The payload is 22000 lb expressed in kg.
        Assert.Equal(22000 / 2.20462, i.getPayload, 1)
        Assert.Equal(7, i.getStationNumber)
    End Sub

    <Fact>
    Sub GroundBrakesLightsAndControls()
        Assert.True(i.is_on_ground)
        Assert.True(i.isAlSuolo)
        Assert.True(i.isParkingBrake)
        Assert.Equal("OFF", i.getBrake)
        Assert.Equal("OFF", i.getFlaps)
        Assert.Equal("CLOSE", i.getDoors)
        ' This leaves the ground and releases the parking brake; each poke that follows flips one
        ' of the states asserted below.
        Simulator.Flags(False, False)
        Poke(&HBC6, BitConverter.GetBytes(CShort(16383)))
        Poke(&HBDC, BitConverter.GetBytes(8192))
        Poke(&HBE8, BitConverter.GetBytes(16383))
        Poke(&HBD0, BitConverter.GetBytes(4800))
        Poke(&H3367, {1})
        Poke(&H281C, BitConverter.GetBytes(1))
        Poke(&H36D, {1})
        Assert.False(i.is_on_ground)
        Assert.False(i.isParkingBrake)
        Assert.Equal("ON", i.getBrake)
        Assert.Equal("ON", i.getFlaps)
        Assert.Equal("ON", i.getGear)
        Assert.Equal("ARM", i.getSpoiler)
        Assert.Equal("OPEN", i.getDoors)
        Assert.Equal("ON", i.getBattery)
        Assert.True(i.isOverspeed)
        Assert.False(i.isStalled)
    End Sub

    <Fact>
    Sub SimulatorDateAndTimeInUTC()
        Simulator.Clock(New Date(2026, 3, 1, 14, 5, 0))
        Assert.Equal("2026-03-01 14:05:00", i.getDateTimeFsUTC)
        Assert.Equal("14:05", i.getOrarioFsUTC)
        Assert.Equal({2026, 3, 1, 14, 5}, {i.getYearFsUTC, i.getMonthFsUTC, i.getDayFsUTC, i.getHourFsUTC, i.getMinuteFsUTC})
    End Sub

    <Fact>
    Sub EngineAircraftAndSimulator()
        Assert.Equal("JET", i.getEngineType)
        Assert.Equal("Boeing 737-800", i.getAircraftFS)
        Assert.Equal("FSX", i.getFSVersion)
        Assert.Equal(1, i.getCrashDetectionFSX)
        Poke(&H609, {3})
        Poke(&H3308, BitConverter.GetBytes(CShort(13)))
        Poke(&H830, BitConverter.GetBytes(CShort(0)))
        Assert.Equal("HELO", i.getEngineType)
        Assert.Equal(13, i.getFSNumber)
        Assert.Equal(0, i.getCrashDetectionFSX)
    End Sub

    <Fact>
    Sub WritesReachTheSimulator()
        i.SetLL("ON")
        i.SetBeacon("ON")
        ' Both lights share one 16-bit word: with both on it reads 6, and with the beacon alone it
        ' reads 2.
        Assert.Equal(6, BitConverter.ToInt16(Peek(&HD0C, 2), 0))
        Assert.Equal("ON", i.getBeacon)
        i.SetLL("OFF")
        Assert.Equal(2, BitConverter.ToInt16(Peek(&HD0C, 2), 0))
        i.SetDateFS(New Date(2025, 12, 31, 23, 59, 0))
        Assert.Equal("2025-12-31 23:59:00", i.getDateTimeFsUTC)
        ' The hour and the minute are stored as two consecutive bytes.
        Assert.Equal({23, 59}, Peek(&H23B, 2))
    End Sub

    <Fact>
    Sub WithoutSimulatorReadingFails()
        ' Deleting the memory file stands for a simulator that is not running, and any read then
        ' throws.
        IO.File.Delete(FSUIPCConnection.MemoryFile)
        Assert.Throws(Of FSUIPCException)(Sub() i.getLat())
    End Sub
End Class
