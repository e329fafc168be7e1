''' <summary>
''' The LAN tab's Read settings, the PROG tab and the MODE box's Save and Reset Settings.
''' </summary>
Public Class NetworkTests

    Private Shared Function Shown(ByVal f As fmMain) As String
        ' Joins the six labels with single spaces, lbShar first and lbUDP last, so one comparison
        ' covers them all.
        Return String.Join(" ", f.lbShar.Text, f.lbGar.Text, f.lbSubr.Text, f.lbIp.Text, f.lbTCP.Text, f.lbUDP.Text)
    End Function

    Private Shared Sub SetIP(ByVal rig As Rig, ByVal ip As String)
        rig.Form.ME_IP.Text = ip
        rig.Click(rig.Form.BtnSIP)
        Assert.Equal("SET IP: OK", rig.Form.slb1.Text)
    End Sub

    <Fact>
    Public Sub ReadSettingsShowsTheFactoryConfiguration()
        Using rig As New Rig()
            ' Button10 is Read settings. The lbShar value is dash-joined hex without leading
            ' zeros, so six zero bytes show as 0-0-0-0-0-0.
            rig.Click(rig.Form.Button10)
            Assert.Equal("0-0-0-0-0-0 192.168.1.1 255.255.255.0 192.168.1.100 5000 3000", Shown(rig.Form))
        End Using
    End Sub

    <Fact>
    Public Sub ProgTabSetsTheConfiguration()
        Using rig As New Rig()
            Dim f = rig.Form
            ' The PROG boxes take zero-padded three-digit decimal fields. On read-back the padding
            ' is gone, and the lbShar bytes come back in hex, so 220 shows as DC.
            SetIP(rig, "010.000.000.007")
            f.ME_GAR.Text = "010.000.000.001"
            rig.Click(f.BtnSetSGAR)
            Assert.Equal("SET GAR: OK", f.slb1.Text)
            f.ME_SUBR.Text = "255.255.000.000"
            rig.Click(f.BtnSetSUBR)
            Assert.Equal("SET SUBR: OK", f.slb1.Text)
            f.ME_SHAR.Text = "000.008.220.001.002.003"
            rig.Click(f.BtnSetSHAR)
            Assert.Equal("SET SHAR: OK", f.slb1.Text)
            ' The TCP port is checked through its box rather than the status text: "05001" is
            ' expected to be rewritten as "5001".
            f.Edit_TCPPort.Text = "05001"
            rig.Click(f.Btn_TCPPort)
            Assert.Equal("5001", f.Edit_TCPPort.Text)
            f.Edit_UDPPort.Text = "3002"
            rig.Click(f.Btn_UDPPort)
            Assert.Equal("SET UDP PORT: OK", f.slb1.Text)
            rig.Click(f.Button10)
            Assert.Equal("0-8-DC-1-2-3 10.0.0.1 255.255.0.0 10.0.0.7 5001 3002", Shown(f))
        End Using
    End Sub

    <Fact>
    Public Sub LoadFactoryBringsTheFactoryValuesBack()
        Using rig As New Rig()
            ' Any change from the factory IP would do here; Load factory must undo it, as Read
            ' settings then shows.
            SetIP(rig, "010.000.000.007")
            rig.Click(rig.Form.BtnLoadFactory)
            Assert.Equal("LOAD FACTORY SETTINGS...: OK", rig.Form.slb1.Text)
            rig.Click(rig.Form.Button10)
            Assert.Equal("0-0-0-0-0-0 192.168.1.1 255.255.255.0 192.168.1.100 5000 3000", Shown(rig.Form))
        End Using
    End Sub

    <Fact>
    Public Sub ReInitListensOnTheConfiguredPort()
        Using rig As New Rig()
            Dim f = rig.Form
            ' The converter is expected to listen on this new port once ReInit is clicked.
            Dim port = Rig.FreePort()
            f.Edit_TCPPort.Text = port.ToString
            rig.Click(f.Btn_TCPPort)
            rig.Click(f.BtnReInit)
            Assert.Equal("REINIT...: OK", f.slb1.Text)
            rig.WaitForOutput("listening on 127.0.0.1:" & port)
            Threading.Thread.Sleep(200)
            ' The program is pointed at the new port and must reach CONNECTED there. Read settings
            ' then has to report that port in lbTCP.
            rig.SetServer(port)
            rig.Click(f.ConnectToolStripMenuItem)
            Assert.Equal("CONNECTED", f.slb1.Text)
            rig.Click(f.Button10)
            Assert.Equal(port.ToString, f.lbTCP.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResetSettingsGoesBackToTheSavedOnes()
        Using rig As New Rig()
            SetIP(rig, "010.000.000.002")
            rig.Click(rig.Form.btnSaveSettings)
            Assert.Equal("SAVE SETTINGS...: OK", rig.Form.slb1.Text)
            SetIP(rig, "010.000.000.003")
            rig.Click(rig.Form.btnResetSettings)
            Assert.Equal("RESET SETTINGS...: OK", rig.Form.slb1.Text)
            rig.Click(rig.Form.Button10)
            Assert.Equal("10.0.0.2", rig.Form.lbIp.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetIPBytesReadsFixedDecimalFields()
        ' No Rig is used: the window is created but never shown or connected, and it is disposed
        ' at the end.
        Dim f As New fmMain
        ' GetIPBytes reads three-digit decimal field n, counting from 1. The blank field 2 gives
        ' 0, fields 3 and 6 of the six-field string give 220 and 3, and field 7 of a four-field
        ' string is expected to give 192.
        Assert.Equal(CByte(0), f.GetIPBytes("192.   .001.002", 2))
        Assert.Equal(CByte(220), f.GetIPBytes("000.008.220.001.002.003", 3))
        Assert.Equal(CByte(3), f.GetIPBytes("000.008.220.001.002.003", 6))
        Assert.Equal(CByte(192), f.GetIPBytes("192.168.001.002", 7))
        f.Dispose()
    End Sub
End Class
