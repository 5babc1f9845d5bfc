''' <summary>
''' One alternate shown in the grid: code, name, longest runway and distance from the destination.
''' </summary>
Public Class AptOut
    Public Icao As String
    Public Airport As String
    Public MaxRwLen As String
    Public DistFromDestNm As String

    Public Sub New(ByVal Icao As String, ByVal Airport As String, ByVal MaxRwLen As String, ByVal DistFromDestNm As String)
        Me.Icao = Icao
        Me.Airport = Airport
        Me.MaxRwLen = MaxRwLen
        Me.DistFromDestNm = DistFromDestNm
    End Sub
End Class
