' Stand-in for the GMC map server (www.gmcmap.com) and radmon (www.radmon.org), which can't be had here.
' It is the HTTP proxy that the program reaches through http_proxy, listening on 127.0.0.1:
'   mono GmcRadmonStub.exe PORT user:password
' GMC counters log readings to it (log2.asp), the program reads them back (historyData-plain.asp) and
' submits them to radmon (radmon.php), which keeps them for the account given on the command line.
Module GmcRadmonStub
    ReadOnly readings As New Dictionary(Of String, List(Of String))
    ReadOnly submissions As New List(Of String)
    Dim account As String

    Sub Main(ByVal args As String())
        account = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0))
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream)
                Dim target As New Uri(reader.ReadLine().Split(" "c)(1))
                Do While reader.ReadLine() <> ""
                Loop
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(Answer(target))
                Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/html" & vbCrLf &
                    "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    Function Answer(ByVal target As Uri) As String
        Dim query As New Dictionary(Of String, String)
        For Each pair As String In target.Query.TrimStart("?"c).Split("&"c)
            Dim parts As String() = pair.Split("="c)
            query(Uri.UnescapeDataString(parts(0))) = If(parts.Length > 1, Uri.UnescapeDataString(parts(1)), "")
        Next
        Dim q = Function(name As String) If(query.ContainsKey(name), query(name), "")
        Select Case target.Host & target.AbsolutePath
            Case "www.gmcmap.com/log2.asp"
                If Not readings.ContainsKey(q("GID")) Then readings(q("GID")) = New List(Of String)
                Dim line As String = Date.UtcNow.ToString("yyyy-MM-dd HH:mm:ss") & " GMT+0 CPM = " & q("CPM") &
                    ", ACPM = " & q("ACPM") & ", uSv/h = " & q("uSV")
                readings(q("GID")).Insert(0, line)
                Console.WriteLine("gmcmap: counter " & q("GID") & " logged " & line)
                Return "OK, reading kept"
            Case "www.gmcmap.com/historyData-plain.asp"
                Console.WriteLine("gmcmap: history of counter " & q("Param_ID") & " read")
                If Not readings.ContainsKey(q("Param_ID")) Then Return "No reading of counter " & q("Param_ID") & vbCrLf
                Return String.Join(vbCrLf, readings(q("Param_ID"))) & vbCrLf
            Case "www.radmon.org/radmon.php"
                If q("function") <> "submit" OrElse q("user") & ":" & q("password") <> account Then
                    Console.WriteLine("radmon: refused " & target.Query)
                    Return "Incorrect login.<br>"
                End If
                submissions.Add(q("user") & " " & q("value") & " " & q("unit"))
                Console.WriteLine("radmon: kept " & submissions(submissions.Count - 1))
                Return "OK: " & q("value") & " " & q("unit") & " received<br>"
        End Select
        Console.WriteLine("unknown: " & target.ToString())
        Return "Not found"
    End Function
End Module
