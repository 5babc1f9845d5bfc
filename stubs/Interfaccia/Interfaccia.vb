' Stand-in for the airline's web interface (its ACARS interface, pilot pages and radar), a server
' this machine lacks. It registers itself in-process with WebRequest.RegisterPrefix for the
' airline's addresses once its caller first uses it, and answers GET and POST alike: the first key
' its caller gave that the request's address contains gives the answer; a request that no key
' matches fails as with no connection. It keeps each request, address and posted data, for its
' caller to read.
Public Class Interfaccia
    Implements Net.IWebRequestCreate

    Private Shared ReadOnly Answers As New List(Of KeyValuePair(Of String, String))
    Public Shared ReadOnly Requests As New List(Of Request)

    Shared Sub New()
        For Each site In {"https://www.airline.example/", "https://www.virtualairline.example/", "https://www.sellario.com/", "https://www.va-portal.example/"}
            Net.WebRequest.RegisterPrefix(site, New Interfaccia)
        Next
    End Sub

    ''' <summary>Answers text to the requests whose address contains key, after the keys given before.</summary>
    Public Shared Sub Answer(ByVal key As String, ByVal text As String)
        Answers.Add(New KeyValuePair(Of String, String)(key, text))
    End Sub

    ''' <summary>Forgets the answers and the requests: every request fails again.</summary>
    Public Shared Sub Clear()
        Answers.Clear()
        Requests.Clear()
    End Sub

    Private Function Create(ByVal uri As Uri) As Net.WebRequest Implements Net.IWebRequestCreate.Create
        Return New Request(uri)
    End Function

    ''' <summary>A request to the interface; Data is what was posted.</summary>
    Public Class Request
        Inherits Net.WebRequest

        Private ReadOnly address As Uri
        Private ReadOnly body As New IO.MemoryStream

        Sub New(ByVal address As Uri)
            Me.address = address
        End Sub

        Public Overrides Property Method As String = "GET"
        Public Overrides Property ContentLength As Long

        Public Overrides ReadOnly Property RequestUri As Uri
            Get
                Return address
            End Get
        End Property

        Public ReadOnly Property Data As String
            Get
                Return Text.Encoding.UTF8.GetString(body.ToArray())
            End Get
        End Property

        Public Overrides Function GetRequestStream() As IO.Stream
            Return body
        End Function

        Public Overrides Function GetResponse() As Net.WebResponse
            Requests.Add(Me)
            For Each a In Answers
                If address.ToString().Contains(a.Key) Then Return New Response(a.Value)
            Next
            Throw New Net.WebException("No connection to " & address.Host, Net.WebExceptionStatus.NameResolutionFailure)
        End Function
    End Class

    Private Class Response
        Inherits Net.WebResponse

        Private ReadOnly bytes As Byte()

        Sub New(ByVal text As String)
            bytes = System.Text.Encoding.UTF8.GetBytes(text)
            ContentLength = bytes.Length
        End Sub

        Public Overrides Property ContentLength As Long

        Public Overrides Function GetResponseStream() As IO.Stream
            Return New IO.MemoryStream(bytes)
        End Function
    End Class
End Class
