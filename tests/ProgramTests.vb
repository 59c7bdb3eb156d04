' The first start, a filled-in start and the countdown through the built program, started as a
' user starts it from its own folder, with the stand-in for the GMC map server and radmon (stubs/)
' as its http_proxy. The radmon password holds an ampersand, which the submission must escape.
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Used as the file to start and, with ".config" appended, as the path of the settings file the
    ''' program writes beside itself.
    ''' </summary>
    Const Exe As String = "GMC To Radmon 1.2.exe"
    ''' <summary>
    ''' A new random temp folder for each test instance, so each test starts with no config file.
    ''' </summary>
    ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ReadOnly port As Integer
    ReadOnly stubLines As New List(Of String)
    ReadOnly processes As New List(Of Process)

    Public Sub New()
        Directory.CreateDirectory(folder)
        ' Copies only the program and the System.* assemblies; GmcRadmonStub.exe is started from
        ' the test output folder itself.
        For Each file As String In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            If file.EndsWith(Exe) OrElse Path.GetFileName(file).StartsWith("System.") Then IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)))
        Next
        ' Binding to port 0 makes the OS choose a free port, and stopping the listener at once
        ' leaves that port for the stub process to bind.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        ' The second argument is the user:password string the stub's radmon.php accepts; it must
        ' match what StartFilledIn writes into the config.
        Dim stub As Process = Start("""" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GmcRadmonStub.exe") & """ " & port & " alice:s&cret")
        ' Output lines arrive on another thread, so they are added under the same lock that
        ' StubSaid reads under.
        AddHandler stub.OutputDataReceived, Sub(sender, e)
                                                SyncLock stubLines
                                                    stubLines.Add(e.Data)
                                                End SyncLock
                                            End Sub
        stub.BeginOutputReadLine()
        ' The constructor returns only after the stub prints its listening line, so the first
        ' request of a test finds the port open.
        WaitFor(Function() Heard("listening on 127.0.0.1:" & port))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills the stub and any program still running, so no started process outlives the test
        ' when its folder is deleted.
        processes.Where(Function(started) Not started.HasExited).ToList().ForEach(Sub(started) started.Kill())
        Directory.Delete(folder, True)
    End Sub

    Private Function Start(ByVal arguments As String) As Process
        Dim info As New ProcessStartInfo("mono", arguments) With {.WorkingDirectory = folder, .UseShellExecute = False, .RedirectStandardOutput = True}
        ' The child sends its requests for the map server and radmon through the stub, which
        ' dispatches each absolute URI by host and path.
        info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & port
        processes.Add(Process.Start(info))
        Return processes.Last()
    End Function

    ''' <summary>
    ''' Returns a copy so callers can search it while the output handler keeps appending.
    ''' </summary>
    Private Function StubSaid() As String()
        SyncLock stubLines
            Return stubLines.ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' Matches a whole printed line exactly, not a part of one.
    ''' </summary>
    Private Function Heard(ByVal line As String) As Boolean
        Return StubSaid().Contains(line)
    End Function

    ''' <summary>
    ''' Polls every 100 ms for up to 30 s; on timeout the assertion fails with everything the stub
    ''' printed, showing which request never came.
    ''' </summary>
    Private Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(30)
        Do Until done()
            Assert.True(Date.Now < limit, "timed out; the stand-in said: " & String.Join(" | ", StubSaid()))
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ' The first start writes the config template, then waits on its message box: the test ends it there.
    Private Function FirstStart() As XDocument
        Dim program As Process = Start("""" & Exe & """")
        Dim config As String = Path.Combine(folder, Exe & ".config")
        WaitFor(Function() IO.File.Exists(config))
        ' The extra half second gives the program time to finish writing the file before it is
        ' killed.
        Threading.Thread.Sleep(500)
        program.Kill()
        ' Waiting for exit ensures the process is gone before XDocument.Load reads the file it
        ' wrote.
        program.WaitForExit()
        Return XDocument.Load(config)
    End Function

    ' Fills in the template as a user does and starts the program with it.
    Private Sub StartFilledIn(ByVal interval As Integer)
        Dim config As XDocument = FirstStart()
        ' Only these four settings change; all others keep their template values. The password
        ' holds an ampersand, so the program must escape it, or the stub splits the query there
        ' and refuses the login.
        Dim values As New Dictionary(Of String, String) From {{"radmonUser", "alice"}, {"radmonPass", "s&cret"}, {"gmcID", "4711"}, {"updateInterval", interval.ToString()}}
        For Each setting As XElement In config.Descendants("setting").Where(Function(s) values.ContainsKey(s.@name))
            setting.Element("value").Value = values(setting.@name)
        Next
        config.Save(Path.Combine(folder, Exe & ".config"))
        Start("""" & Exe & """")
    End Sub

    ' What a GMC counter sends to log a reading.
    Private Sub LogReading(ByVal cpm As Integer)
        Using counter As New Net.WebClient With {.Proxy = New Net.WebProxy("127.0.0.1", port)}
            ' GID matches the gmcID in the config; ACPM gets ".50" appended, so cpm 18 gives ACPM
            ' 18.50. The stub inserts each reading at the front, so the newest comes first in the
            ' history.
            counter.DownloadString("http://www.gmcmap.com/log2.asp?AID=1&GID=4711&CPM=" & cpm & "&ACPM=" & cpm & ".50&uSV=0.12")
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartWritesTheConfigTemplateWithEverySetting()
        Dim config As XDocument = FirstStart()
        Dim settings As Type = GetType(Form1).Assembly.GetType("GMC_To_radmon.My.MySettings")
        ' Each property with a SettingAttribute must appear exactly once in userSettings or
        ' applicationSettings, according to its scope attribute.
        For Each setting As Reflection.PropertyInfo In settings.GetProperties().Where(Function(p) p.IsDefined(GetType(Configuration.SettingAttribute), True))
            Dim group As String = If(setting.IsDefined(GetType(Configuration.UserScopedSettingAttribute), True), "userSettings", "applicationSettings")
            Assert.Single(config.Root.Element(group).Element("GMC_To_radmon.My.MySettings").Elements("setting").Where(Function(s) s.@name = setting.Name))
        Next
    End Sub

    <Fact>
    Public Sub TheLatestReadingIsSubmittedToRadmonUnderTheConfiguredAccount()
        LogReading(9)
        LogReading(18)
        ' Both readings exist before the program starts, and the stub lists 18 first; the test
        ' requires only that one to be submitted.
        StartFilledIn(150)
        WaitFor(Function() Heard("radmon: kept alice 18 CPM"))
        Assert.DoesNotContain("radmon: kept alice 9 CPM", StubSaid())
    End Sub

    <Fact>
    Public Sub AReadingOfZeroIsReadButNotSubmitted()
        LogReading(0)
        StartFilledIn(150)
        WaitFor(Function() Heard("gmcmap: history of counter 4711 read"))
        ' After the history is read, two more seconds pass, then no radmon line of any kind, kept
        ' or refused, may appear.
        Threading.Thread.Sleep(2000)
        Assert.DoesNotContain(StubSaid(), Function(line) line.StartsWith("radmon"))
    End Sub

    <Fact>
    Public Sub TheCountdownSubmitsTheNextReading()
        LogReading(18)
        ' An interval of 2 lets a second cycle come within WaitFor's 30 s; reading 25 is logged
        ' only after 18 is submitted, so the next cycle must fetch the history again.
        StartFilledIn(2)
        WaitFor(Function() Heard("radmon: kept alice 18 CPM"))
        LogReading(25)
        WaitFor(Function() Heard("radmon: kept alice 25 CPM"))
    End Sub
End Class
