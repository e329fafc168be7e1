''' <summary>
''' Interrupts, the I2C Slave tab and the slave data that an outside master writes, fed
''' on the converter's standard input.
''' </summary>
Public Class I2CSlaveTests

    ''' <summary>
    ''' Feeds the converter a line and returns what reached the memo: when the converter says that it
    ''' sent an event, waits until the memo shows it.
    ''' </summary>
    Private Shared Function MemoAfter(ByVal rig As Rig, ByVal command As String) As String
        ' Clearing the memo first means the returned text is only what this command caused.
        rig.Form.RTBox.Text = ""
        rig.Outside(command)
        ' "read 0" makes the converter print a "slave buffer:" line, and reaching that line marks
        ' the command before it as handled. If any line taken up to it contains " sent", an event
        ' went to the program, so the memo is waited on until it is non-empty.
        rig.Outside("read 0")
        If rig.WaitForOutput("slave buffer:").Contains(" sent") Then Rig.WaitUntil(Function() rig.Form.RTBox.Text <> "")
        ' One more message pump lets a pending memo update land, even in the cases that waited on
        ' nothing.
        Application.DoEvents()
        Return rig.Form.RTBox.Text
    End Function

    Private Shared Sub SetIrq(ByVal rig As Rig, ByVal mode As RadioButton)
        mode.Checked = True
        ' The IRQ mode is taken from whichever radio button was checked just before the click.
        rig.Click(rig.Form.BtnSetIRQ)
        Assert.Equal("ReSet IRQ: OK", rig.Form.slb1.Text)
    End Sub

    Private Shared Sub SetMode(ByVal rig As Rig, ByVal mode As RadioButton, ByVal generalCall As Boolean)
        mode.Checked = True
        rig.Form.EditConSlvAddr.Text = "40"
        rig.Form.CBGCSetMode.Checked = generalCall
        rig.Click(rig.Form.BtnSetMode)
    End Sub

    <Fact>
    Public Sub InterruptsFollowTheSelectedEdge()
        Using rig As New Rig()
            Dim f = rig.Form
            ' RBirq1 is expected to report only "irq 0" and RBirq2 only "irq 1". RBirq0 reports
            ' neither, judged by which outside line puts INTERRUPT in the memo.
            SetIrq(rig, f.RBirq1)
            Assert.Equal("INTERRUPT" & vbCrLf, MemoAfter(rig, "irq 0"))
            Assert.Equal("", MemoAfter(rig, "irq 1"))
            SetIrq(rig, f.RBirq2)
            Assert.Equal("", MemoAfter(rig, "irq 0"))
            Assert.Equal("INTERRUPT" & vbCrLf, MemoAfter(rig, "irq 1"))
            SetIrq(rig, f.RBirq0)
            Assert.Equal("", MemoAfter(rig, "irq 0"))
            Assert.Equal("", MemoAfter(rig, "irq 1"))
        End Using
    End Sub

    <Fact>
    Public Sub SetAddrSetsTheOwnAddressOnBothTabs()
        Using rig As New Rig()
            Dim f = rig.Form
            f.EditI2CSlvAdr.Text = "50"
            f.CBSetAddrGC.Checked = True
            rig.Click(f.BtnSetI2CSlvAdr)
            Assert.Equal("SET SLAVE ADDR: OK", f.slb1.Text)
            Assert.Equal("0x50 + GC", f.lbi2cslvadr.Text)
            f.EditConSlvAddr.Text = "0"
            f.CBGCSetMode.Checked = False
            ' SetMode writes 40 and no general call into the MODE box. The assertions expect Read
            ' mode to replace these with the 50 and the general call just set on the slave tab.
            SetMode(rig, f.RBReadMode, False)
            Assert.Equal("50 50", f.EditConSlvAddr.Text & " " & f.EditI2CSlvAdr.Text)
            Assert.True(f.CBGCSetMode.Checked And f.CBSetAddrGC.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub WriteBufFillsTheSlaveBufferWithOrWithoutEvent()
        Using rig As New Rig()
            Dim f = rig.Form
            ' Twenty hex digits are ten bytes. With the interrupt box unchecked, the write reports
            ' WITHOUT EVENT.
            f.EditSlvBuf.Text = "00010203040506070809"
            rig.Click(f.BtnWriteSlvBuf)
            Assert.Equal("10 BYTE(s) WRITTEN TO SLAVE_BUF" & vbCrLf & "WITHOUT EVENT" & vbCrLf, f.RTBox.Text)
            ' "read 10" has the converter print the first ten bytes of its slave buffer, which
            ' shows the bytes reached it.
            rig.Outside("read 10")
            rig.WaitForOutput("slave buffer: 00010203040506070809")
            f.RTBox.Text = ""
            f.EditSlvBuf.Text = "AB"
            f.CBIntOut.Checked = True
            rig.Click(f.BtnWriteSlvBuf)
            Assert.Equal("1 BYTE(s) WRITTEN TO SLAVE_BUF" & vbCrLf & "WITH EVENT" & vbCrLf, f.RTBox.Text)
            rig.WaitForOutput("interrupt output raised")
            ' An empty write with the event box still checked reports 0 bytes and WITH EVENT. The
            ' later one-byte read shows AB is still in place.
            f.EditSlvBuf.Text = ""
            rig.Click(f.BtnWriteSlvBuf)
            Assert.EndsWith("0 BYTE(s) WRITTEN TO SLAVE_BUF" & vbCrLf & "WITH EVENT" & vbCrLf, f.RTBox.Text)
            rig.Outside("read 1")
            rig.WaitForOutput("slave buffer: AB")
        End Using
    End Sub

    <Fact>
    Public Sub SlaveDataArrivesInSlaveModeAtTheOwnAddress()
        Using rig As New Rig()
            Dim f = rig.Form
            ' In master mode an outside write reaches no memo. In slave mode at 40, each byte is
            ' shown as 0x followed by its hex value with no leading zero.
            SetMode(rig, f.RBMaster, False)
            Assert.Equal("", MemoAfter(rig, "write 40 0102AB"))
            SetMode(rig, f.RBSlave, False)
            Assert.Equal("[0x1] [0x2] [0xAB] " & vbCrLf, MemoAfter(rig, "write 40 0102AB"))
            ' Without general call, writes to 00 or to any address other than 40 are not shown.
            ' Once general call is set, a write to 00 is shown.
            Assert.Equal("", MemoAfter(rig, "write 00 03"))
            Assert.Equal("", MemoAfter(rig, "write 42 03"))
            SetMode(rig, f.RBSlave, True)
            Assert.Equal("[0x3] [0x4] " & vbCrLf, MemoAfter(rig, "write 00 0304"))
        End Using
    End Sub
End Class
