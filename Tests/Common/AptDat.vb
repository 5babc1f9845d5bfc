''' <summary>
''' Writes apt.dat, unencrypted, with nrec airports as the programs read them: Fiumicino, Linate,
''' twelve airports within a degree of Fiumicino (the last with an unknown runway), the rest far away.
''' </summary>
Module AptDat
    Sub Write(ByVal nrec As Integer)
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Dim lines As New List(Of String) From {"LIRF#Roma Fiumicino#41,8003#12,2389#12795", "LIML#Milano Linate#45.445#9.2767#8012"}
        For n = 1 To 12
            lines.Add("LA" & n.ToString("00") & "#Alternate " & n & "#" & (41.8 + n * 0.05).ToString(inv) & "#12.2#" & If(n = 12, 0, 6000 + n))
        Next
        Do While lines.Count < nrec
            Dim k = lines.Count
            lines.Add("X" & k.ToString("00000") & "#Far " & k & "#" & (-60 + (k Mod 100) * 0.3).ToString(inv) & "#" & (-170 + (k \ 100) * 0.3).ToString(inv) & "#5000")
        Loop
        IO.File.WriteAllText("apt.dat", String.Join(vbCrLf, lines) & vbCrLf)
    End Sub
End Module
