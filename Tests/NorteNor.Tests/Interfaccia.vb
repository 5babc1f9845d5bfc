''' <summary>
''' Stands in for the airline's web interface in the tests: while Reply is set, requests to it are
''' recorded and answered with Reply; otherwise they fail as with no internet.
''' </summary>
Class Interfaccia
    Implements Net.IWebRequestCreate

    Public Shared Reply As String
    Public Shared ReadOnly Requests As New List(Of String)

    Shared Sub New()
        Net.WebRequest.RegisterPrefix("https://www.airline.example/", New Interfaccia)
    End Sub

    Shared Sub Answer(ByVal text As String)
        Reply = text
    End Sub

    Function Create(ByVal uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
        If Reply Is Nothing Then Throw New Net.WebException("no internet")
        Requests.Add(uri.ToString())
        Return New Richiesta With {.Text = Reply}
    End Function

    Private Class Richiesta
        Inherits Net.WebRequest
        Public Text As String

        Public Overrides Function GetResponse() As Net.WebResponse
            Return New Risposta With {.Text = Text}
        End Function
    End Class

    Private Class Risposta
        Inherits Net.WebResponse
        Public Text As String

        Public Overrides Function GetResponseStream() As IO.Stream
            Return New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(Text))
        End Function
    End Class
End Class
