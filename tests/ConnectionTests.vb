''' <summary>The start, Local settings' Set, Connect and Disconnect, Clear Memo and Exit.</summary>
Public Class ConnectionTests

    ''' <summary>
    ''' With connect:=False the Rig only starts the converter and shows the window. No Connect click
    ''' is made, so the status text checked here is what the window shows right after it opens.
    ''' </summary>
    <Fact>
    Public Sub StartShowsInitnetiicOk()
        Using rig As New Rig(connect:=False)
            Assert.Equal("INITNETIIC OK", rig.Form.slb1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectThenDisconnect()
        Using rig As New Rig()
            ' The Rig constructor has already connected and asserted CONNECTED. Waiting for
            ' "client connected" takes the converter's lines up to it, so the later wait for
            ' "client disconnected" can only match a line printed after that point.
            rig.WaitForOutput("client connected")
            rig.Click(rig.Form.DisconnectToolStripMenuItem)
            Assert.Equal("DISCONNECTED", rig.Form.slb1.Text)
            rig.WaitForOutput("client disconnected")
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWhereNothingListensFails()
        Using rig As New Rig(connect:=False)
            ' FreePort starts and then stops a loopback listener, so nothing is listening on the
            ' returned port when Connect tries it.
            rig.SetServer(Rig.FreePort())
            rig.Click(rig.Form.ConnectToolStripMenuItem)
            Assert.Equal("UNABLE TO CONNECT", rig.Form.slb1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SetWhileConnectedShowsMessageAndKeepsTheOldValues()
        Using rig As New Rig()
            Dim message As String = ""
            ' If Set opens a modal message box, the click does not return until that box closes.
            ' This timer's ticks still run in the box's message loop: they find the open form
            ' whose type is named MessageBoxForm, save its private string fields and close it.
            Dim closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each open As Form In Application.OpenForms
                        If open.GetType.Name = "MessageBoxForm" Then
                            For Each field In open.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                                ' Each string field is appended with a "|" after it, so the
                                ' Contains check below passes whichever field holds the text.
                                If field.FieldType Is GetType(String) Then message &= field.GetValue(open) & "|"
                            Next
                            closer.Stop()
                            open.Close()
                            Exit For
                        End If
                    Next
                End Sub
            closer.Start()
            ' SetServer also asserts that the stored host is still 127.0.0.1. The reconnect below
            ' reaches CONNECTED, which it could not do on the unused free port, so the refused Set
            ' left the old port in place too.
            rig.SetServer(Rig.FreePort())
            Assert.Contains("CLIENT IS CONNECTED!", message)
            rig.Click(rig.Form.DisconnectToolStripMenuItem)
            rig.Click(rig.Form.ConnectToolStripMenuItem)
            Assert.Equal("CONNECTED", rig.Form.slb1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClearMemoEmptiesItAndExitClosesTheWindow()
        Using rig As New Rig(connect:=False)
            rig.Form.RTBox.AppendText("some text")
            rig.Click(rig.Form.ClearMemoToolStripMenuItem)
            Assert.Equal("", rig.Form.RTBox.Text)
            ' Exit is clicked last because it leaves the form disposed, and Rig.Dispose then skips
            ' its Disconnect click.
            rig.Click(rig.Form.ExitToolStripMenuItem)
            Assert.True(rig.Form.IsDisposed)
        End Using
    End Sub
End Class
