' Stand-in for the POI map site poi-maps.example (its mygmap module), which can't be had here.
' It listens on 127.0.0.1 at the port given as its first argument and answers
' GET /modules/mygmap/?lat=..&lng=..&z=.. (also with the whole URL in the request line, as a
' proxy gets it) with a map page in EUC-JP whose script has one myGmapAddMarker line for each
' marker of markers.csv in view. Any other request gets 404.
Module Program

    Sub Main(ByVal Args() As String)
        Dim Markers() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "markers.csv"), Text.Encoding.UTF8)
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("PoiMapServer listening on 127.0.0.1:" & Args(0))
        Do
            Using Client As Net.Sockets.TcpClient = Listener.AcceptTcpClient()
                Dim Stream As Net.Sockets.NetworkStream = Client.GetStream()
                Dim Reader As New IO.StreamReader(Stream, Text.Encoding.ASCII)
                Dim Target As String = (Reader.ReadLine() & "  ").Split(" "c)(1)
                Do While Reader.ReadLine() <> ""
                Loop
                Dim Page As String = MapPage(New Uri(New Uri("http://poi-maps.example"), Target), Markers)
                Dim Body() As Byte = Text.Encoding.GetEncoding("EUC-JP").GetBytes(If(Page, "Not Found"))
                Dim Head() As Byte = Text.Encoding.ASCII.GetBytes(String.Format( _
                    "HTTP/1.0 {0}" & vbCrLf & "Content-Type: text/html; charset=EUC-JP" & vbCrLf & _
                    "Content-Length: {1}" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf, _
                    If(Page Is Nothing, "404 Not Found", "200 OK"), Body.Length))
                Stream.Write(Head, 0, Head.Length)
                Stream.Write(Body, 0, Body.Length)
            End Using
        Loop
    End Sub

    ' The page for a request, or Nothing where the path or one of lat, lng and z is missing. A
    ' marker is in view when its lat and lng each differ from the request's by at most 720/2^z.
    Function MapPage(ByVal Address As Uri, ByVal Markers() As String) As String
        Dim Query As New Dictionary(Of String, Double)
        For Each Pair As String In Address.Query.TrimStart("?"c).Split("&"c)
            Dim Parts() As String = Pair.Split("="c)
            Dim Value As Double
            If Parts.Length = 2 AndAlso Double.TryParse(Parts(1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Value) Then Query(Parts(0)) = Value
        Next
        If Address.AbsolutePath <> "/modules/mygmap/" OrElse Not (Query.ContainsKey("lat") AndAlso Query.ContainsKey("lng") AndAlso Query.ContainsKey("z")) Then Return Nothing
        Dim Span As Double = 720 / 2 ^ Query("z")
        Dim Page As New Text.StringBuilder()
        Page.AppendLine("<html>")
        Page.AppendLine("<head>")
        Page.AppendLine("<meta http-equiv=""Content-Type"" content=""text/html; charset=EUC-JP"">")
        Page.AppendLine("<title>mygmap</title>")
        Page.AppendLine("<script type=""text/javascript"">")
        Page.AppendLine(String.Format(Globalization.CultureInfo.InvariantCulture, "var mygmap_map = myGmapInit('mygmap', {0}, {1}, {2});", Query("lat"), Query("lng"), Query("z")))
        For Each Marker As String In Markers
            Dim Fields() As String = Marker.Split(","c)
            If Fields.Length = 3 AndAlso _
                Math.Abs(Double.Parse(Fields(0), Globalization.CultureInfo.InvariantCulture) - Query("lat")) <= Span AndAlso _
                Math.Abs(Double.Parse(Fields(1), Globalization.CultureInfo.InvariantCulture) - Query("lng")) <= Span Then
                Page.AppendLine("myGmapAddMarker(mygmap_map," & Fields(0) & "," & Fields(1) & ",'" & Fields(2) & "');")
            End If
        Next
        Page.AppendLine("</script>")
        Page.AppendLine("</head>")
        Page.AppendLine("<body><div id=""mygmap""></div></body>")
        Page.AppendLine("</html>")
        Return Page.ToString()
    End Function
End Module
