' Stand-in for the FSUIPC client library, which no registry serves, and for the simulator behind it.
' The simulator's memory is the 64 KiB file FSUIPC.mem in the working folder, written by a test or
' by whoever stands in for the simulator: Open fails while it is missing, Process reads the offsets
' of a group from it and writes back the ones whose Value was set since.

''' <summary>Raised when no simulator answers.</summary>
Public Class FSUIPCException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class FSUIPCConnection
    Public Const MemoryFile As String = "FSUIPC.mem"
    Friend Shared ReadOnly Offsets As New List(Of OffsetBase)

    Public Shared Sub Open()
        If Not IO.File.Exists(MemoryFile) Then Throw New FSUIPCException("FSUIPC: no flight simulator is running")
    End Sub

    Public Shared Sub Close()
    End Sub

    ''' <summary>Exchanges the offsets of the default group.</summary>
    Public Shared Sub Process()
        Process("")
    End Sub

    Public Shared Sub Process(ByVal group As String)
        Open()
        Using fs As New IO.FileStream(MemoryFile, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            For Each o In Offsets.Where(Function(x) x.Group = group).ToList()
                o.Exchange(fs)
            Next
        End Using
    End Sub
End Class

Public MustInherit Class OffsetBase
    Friend Group As String
    Friend Address As Integer
    Friend Length As Integer
    Friend MustOverride Sub Exchange(ByVal fs As IO.FileStream)
End Class

''' <summary>
''' A value at an address of the simulator's memory: numbers little-endian in the size of T, text
''' zero-terminated ASCII in the length given.
''' </summary>
Public Class Offset(Of T)
    Inherits OffsetBase
    Private _value As T
    Private pending As Boolean

    Public Sub New(ByVal address As Integer, Optional ByVal length As Integer = 0)
        Me.New("", address, length)
    End Sub

    Public Sub New(ByVal group As String, ByVal address As Integer, Optional ByVal length As Integer = 0)
        Me.Group = group
        Me.Address = address
        Me.Length = If(length > 0, length, Runtime.InteropServices.Marshal.SizeOf(GetType(T)))
        FSUIPCConnection.Offsets.Add(Me)
    End Sub

    Public Property Value As T
        Get
            Return _value
        End Get
        Set(ByVal v As T)
            _value = v
            pending = True
        End Set
    End Property

    Friend Overrides Sub Exchange(ByVal fs As IO.FileStream)
        Dim b(Length - 1) As Byte
        fs.Position = Address
        If pending Then
            Dim raw As Byte() = If(TypeOf CObj(_value) Is String, Text.Encoding.ASCII.GetBytes(CStr(CObj(_value))), ToBytes(_value))
            Array.Copy(raw, b, Math.Min(raw.Length, Length))
            fs.Write(b, 0, Length)
            pending = False
        Else
            fs.Read(b, 0, Length)
            _value = FromBytes(b)
        End If
    End Sub

    Private Shared Function ToBytes(ByVal v As Object) As Byte()
        If TypeOf v Is Byte Then Return {CByte(v)}
        Return CType(GetType(BitConverter).GetMethod("GetBytes", {v.GetType()}).Invoke(Nothing, {v}), Byte())
    End Function

    Private Shared Function FromBytes(ByVal b As Byte()) As T
        Select Case GetType(T)
            Case GetType(String) : Return CObj(Text.Encoding.ASCII.GetString(b).Split(Chr(0))(0))
            Case GetType(Byte) : Return CObj(b(0))
            Case GetType(Short) : Return CObj(BitConverter.ToInt16(b, 0))
            Case GetType(UShort) : Return CObj(BitConverter.ToUInt16(b, 0))
            Case GetType(Integer) : Return CObj(BitConverter.ToInt32(b, 0))
            Case GetType(UInteger) : Return CObj(BitConverter.ToUInt32(b, 0))
            Case GetType(Long) : Return CObj(BitConverter.ToInt64(b, 0))
            Case Else : Return CObj(BitConverter.ToDouble(b, 0))
        End Select
    End Function
End Class
