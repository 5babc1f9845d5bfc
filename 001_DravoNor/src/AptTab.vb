''' <summary>
''' One airport of apt.dat: code, name, position in degrees and longest runway in feet.
''' </summary>
Public Class AptTab
    Public cod As String
    Public nome As String
    Public lat As Double
    Public lon As Double
    Public lun As Double

    Public Sub New(ByVal cod As String, ByVal nome As String, ByVal lat As String, ByVal lon As String, ByVal lun As String)
        Me.cod = cod
        Me.nome = nome
        Me.lat = lat
        Me.lon = lon
        Me.lun = lun
    End Sub
End Class
