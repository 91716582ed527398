' One X display serves every test, and the Set IP tests change the working directory.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ProgramTests
    ' Started as a user starts it; Exit runs End, which stops the whole process, so it is clicked with xdotool.
    <Fact>
    Public Sub OpensItsWindowAndExitEndsIt()
        Dim Program As Process = Process.Start("mono", """" & New Uri(GetType(Form1).Assembly.CodeBase).LocalPath & """")
        Try
            Process.Start("timeout", "60 xdotool search --sync --onlyvisible --name ""^ARP/Telnet Utility$"" sleep 1 mousemove --window %1 136 212 click 1").WaitForExit()
            Assert.True(Program.WaitForExit(10000))
            Assert.Equal(0, Program.ExitCode)
        Finally
            If Not Program.HasExited Then Program.Kill()
        End Try
    End Sub
End Class

Public Class SetIPTests
    ' Form1 shown and driven through its own controls, in a fresh working directory; returns the batch file's path.
    Private Shared Function ClickSetIP(ByVal IP As String, ByVal MAC As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        Using Form As New Form1()
            Form.Show()
            Form.Controls("tbxIP").Text = IP
            Form.Controls("tbxMAC").Text = MAC
            CType(Form.Controls("Button1"), Button).PerformClick()
        End Using
        Application.DoEvents()
        Return Path.Combine(Folder, "c:\brg.bat")
    End Function

    <Fact>
    Public Sub SetIPWritesItsBatchAndWaitsForItsRun()
        Dim Listener As New TcpListener(IPAddress.Loopback, 17000)
        Listener.Start()
        ' Where telnet's input is a terminal, it waits until its connection is closed.
        Dim Closed As Boolean = False
        Dim Acceptor As New Threading.Thread(Sub()
                                               Threading.Thread.Sleep(2000)
                                               Closed = True
                                               Listener.AcceptTcpClient().Close()
                                           End Sub) With {.IsBackground = True}
        Acceptor.Start()
        Dim Batch As String = ClickSetIP("127.0.0.1", "00:90:c2:01:02:03")
        ' The click returns once the batch has ended, so its last telnet has reached the listener.
        Assert.True(Listener.Pending() OrElse Closed)
        Assert.True(Acceptor.Join(10000))
        Listener.Stop()
        Dim Commands As String() = {"arp -a", "arp -d", "arp -s 127.0.0.1 00:90:c2:01:02:03", "telnet 127.0.0.1 17001", "telnet 127.0.0.1 17000"}
        Assert.Equal(String.Concat(Commands.Select(Function(Command) Command.PadRight(49) & vbCrLf)), File.ReadAllText(Batch))
    End Sub

    <Theory>
    <InlineData("localhost", "00:90:c2:01:02:03")>
    <InlineData("127.0.0.1", "00:90:c2:01:02:0g")>
    Public Sub SetIPRefusesOtherCharactersThanAnAddress(ByVal IP As String, ByVal MAC As String)
        Dim Message As String = Nothing
        Using Closer As New Timer With {.Interval = 200, .Enabled = True}
            AddHandler Closer.Tick, Sub()
                                        For Each Shown As Form In Application.OpenForms
                                            If Not TypeOf Shown Is Form1 Then
                                                Message = Shown.GetType().GetProperty("UIAMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Shown)
                                                Shown.Close()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            Assert.False(File.Exists(ClickSetIP(IP, MAC)))
        End Using
        Assert.Equal("Invalid IP or MAC address.", Message)
    End Sub
End Class
