''' <summary>
''' Stands in for the simulator in the tests: writes its memory, FSUIPC.mem in the working folder,
''' in the encodings the FSUIPC documentation gives.
''' </summary>
Module Simulator
    Sub Poke(ByVal address As Integer, ByVal bytes As Byte())
        Using fs As New IO.FileStream(FSUIPCConnection.MemoryFile, IO.FileMode.OpenOrCreate)
            If fs.Length < 65536 Then fs.SetLength(65536)
            fs.Position = address
            fs.Write(bytes, 0, bytes.Length)
        End Using
    End Sub

    Function Peek(ByVal address As Integer, ByVal length As Integer) As Byte()
        Dim b(length - 1) As Byte
        Using fs As New IO.FileStream(FSUIPCConnection.MemoryFile, IO.FileMode.Open)
            fs.Position = address
            fs.Read(b, 0, length)
        End Using
        Return b
    End Function

    Sub Position(ByVal lat As Double, ByVal lon As Double, ByVal feet As Double)
        Poke(&H560, BitConverter.GetBytes(CLng(lat * 10001750.0 * 65536.0 * 65536.0 / 90.0)))
        Poke(&H568, BitConverter.GetBytes(CLng(lon * 65536.0 * 65536.0 * 65536.0 * 65536.0 / 360.0)))
        Poke(&H570, BitConverter.GetBytes(CLng(feet / 3.28084 * 65536.0 * 65536.0)))
        Poke(&H31E4, BitConverter.GetBytes(CInt(feet / 3.28084 * 65536.0)))
    End Sub

    ''' <summary>Airspeeds in knots, vertical speed in ft/min.</summary>
    Sub Speeds(ByVal ias As Double, ByVal gs As Double, ByVal fpm As Double)
        Poke(&H2BC, BitConverter.GetBytes(CInt(ias * 128)))
        Poke(&H2B8, BitConverter.GetBytes(CInt(ias * 1.1 * 128)))
        Poke(&H2B4, BitConverter.GetBytes(CInt(gs * 1852.0 / 3600.0 * 65536.0)))
        Poke(&H2C8, BitConverter.GetBytes(CInt(fpm / 60.0 / 3.28084 * 256.0)))
    End Sub

    Sub Fuel(ByVal kg As Double)
        Poke(&H126C, BitConverter.GetBytes(CInt(kg * 2.20462)))
    End Sub

    Sub Flags(ByVal onGround As Boolean, ByVal parkingBrake As Boolean)
        Poke(&H366, BitConverter.GetBytes(CShort(If(onGround, 1, 0))))
        Poke(&HBC8, BitConverter.GetBytes(CShort(If(parkingBrake, 32767, 0))))
    End Sub

    Sub Clock(ByVal utc As Date)
        Poke(&H240, BitConverter.GetBytes(CShort(utc.Year)))
        Poke(&H23E, BitConverter.GetBytes(CShort(utc.DayOfYear)))
        Poke(&H23B, {CByte(utc.Hour), CByte(utc.Minute)})
    End Sub

    ''' <summary>
    ''' A jet parked with the brake set at Fiumicino: 5000 kg of fuel, zfw 110000 lbs of which 22000
    ''' payload, sim clock on real UTC, FSX with crash detection on.
    ''' </summary>
    Sub Park()
        If IO.File.Exists(FSUIPCConnection.MemoryFile) Then IO.File.Delete(FSUIPCConnection.MemoryFile)
        Position(41.8003, 12.2389, 15)
        Speeds(0, 0, 0)
        Fuel(5000)
        Flags(True, True)
        Clock(Date.UtcNow)
        Poke(&H609, {1})
        Poke(&H3BFC, BitConverter.GetBytes(CInt(110000 * 256)))
        Poke(&H1330, BitConverter.GetBytes(CInt(88000 * 256)))
        Poke(&H3308, BitConverter.GetBytes(CShort(8)))
        Poke(&H830, BitConverter.GetBytes(CShort(1)))
        Poke(&H3D00, Text.Encoding.ASCII.GetBytes("Boeing 737-800" & Chr(0)))
        Poke(&H3C00, Text.Encoding.ASCII.GetBytes("Aircraft/B738/b738.air" & Chr(0)))
    End Sub
End Module
