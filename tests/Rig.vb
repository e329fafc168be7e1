<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The converter stand-in on a free loopback port and the program's main window, pointed at it
''' as a user would: LAN tab, Host 127.0.0.1 and the port, Set, then File > Connect...
''' </summary>
Public NotInheritable Class Rig
    Implements IDisposable

    Public ReadOnly Form As New fmMain
    Public ReadOnly Port As Integer = FreePort()
    Private ReadOnly Converter As Process
    Private ReadOnly Output As New List(Of String)

    Public Sub New(Optional ByVal connect As Boolean = True)
        Dim directory = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(directory, "stubs", "converter"))
            directory = Path.GetDirectoryName(directory.TrimEnd("/"c))
        Loop
        Dim start As New ProcessStartInfo(Path.Combine(directory, "stubs", "converter"), Port.ToString)
        start.UseShellExecute = False
        start.RedirectStandardInput = True
        start.RedirectStandardOutput = True
        Converter = Process.Start(start)
        AddHandler Converter.OutputDataReceived, AddressOf Collect
        Converter.BeginOutputReadLine()
        Converter.StandardInput.AutoFlush = True
        WaitForOutput("listening on")
        Form.Show()
        If connect Then
            SetServer(Port)
            Click(Form.ConnectToolStripMenuItem)
            Assert.Equal("CONNECTED", Form.slb1.Text)
        End If
    End Sub

    Private Sub Collect(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        SyncLock Output
            Output.Add(e.Data)
        End SyncLock
    End Sub

    Public Shared Function FreePort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>LAN tab, Local settings: Host 127.0.0.1, TCP_Port, Set.</summary>
    Public Sub SetServer(ByVal tcpPort As Integer)
        Form.edHost.Text = "127.0.0.1"
        Form.edPort.Text = tcpPort.ToString
        Click(Form.btSetServerValues)
        ' no test may reach the program's default host, a private address
        Assert.Equal("127.0.0.1", GetType(fmMain).GetField("sServer", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form))
    End Sub

    ''' <summary>Selects the tabs that hold the button, as a user would, and clicks it.</summary>
    Public Sub Click(ByVal item As Object)
        If TypeOf item Is Control Then
            Dim parent As Control = item
            Do Until parent Is Nothing
                If TypeOf parent Is TabPage Then CType(parent.Parent, TabControl).SelectedTab = parent
                parent = parent.Parent
            Loop
        End If
        item.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A line on the converter's standard input: the world outside the network.</summary>
    Public Sub Outside(ByVal command As String)
        Converter.StandardInput.WriteLine(command)
    End Sub

    ''' <summary>Pumps the window's messages until the condition holds, at most five seconds.</summary>
    Public Shared Function WaitUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(5)
        Do Until condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Waits for a line of the converter's output that holds text, and takes the lines up to it: the
    ''' next wait reads on from there. Returns the lines taken.
    ''' </summary>
    Public Function WaitForOutput(ByVal text As String) As String
        Dim taken As String = Nothing
        WaitUntil(Function()
                      SyncLock Output
                          Dim found = Output.FindIndex(Function(l) l IsNot Nothing AndAlso l.Contains(text))
                          If found >= 0 Then
                              taken = String.Join(vbLf, Output.GetRange(0, found + 1))
                              Output.RemoveRange(0, found + 1)
                          End If
                      End SyncLock
                      Return taken IsNot Nothing
                  End Function)
        Assert.True(taken IsNot Nothing, "converter printed no line with: " & text)
        Return taken
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then
            Click(Form.DisconnectToolStripMenuItem)
            Form.Close()
        End If
        Converter.Kill()
        Converter.WaitForExit()
    End Sub
End Class
