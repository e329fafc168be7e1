''' <summary>The MODE box's Set mode and the I2C Master tab against the converter's bus.</summary>
Public Class I2CMasterTests

    <Fact>
    Public Sub SetModeSetsModeAddressAndGeneralCallOnBothTabs()
        Using rig As New Rig()
            Dim f = rig.Form
            ' The first Set mode applies slave mode at address 40 with general call. The second
            ' Set mode is made with Read mode, address 0, no general call and tab 0. The
            ' assertions expect the window to show the slave mode, the address 40 and the general
            ' call from before, on tab index 1.
            f.RBSlave.Checked = True
            f.EditConSlvAddr.Text = "40"
            f.CBGCSetMode.Checked = True
            rig.Click(f.BtnSetMode)
            Assert.Equal("SET MODE: OK", f.slb1.Text)
            f.RBReadMode.Checked = True
            f.EditConSlvAddr.Text = "0"
            f.CBGCSetMode.Checked = False
            f.TabControl2.SelectedIndex = 0
            rig.Click(f.BtnSetMode)
            Assert.True(f.RBSlave.Checked)
            Assert.Equal(1, f.TabControl2.SelectedIndex)
            Assert.Equal("0x40 + GC", f.lbi2cslvadr.Text)
            Assert.Equal("40 40", f.EditConSlvAddr.Text & " " & f.EditI2CSlvAdr.Text)
            Assert.True(f.CBGCSetMode.Checked And f.CBSetAddrGC.Checked)
            ' Prog mode is expected to select tab index 2 and show the address as 0xA2 with no "+
            ' GC" suffix. Both general-call boxes should be cleared.
            f.RBProg.Checked = True
            f.EditConSlvAddr.Text = "A2"
            f.CBGCSetMode.Checked = False
            rig.Click(f.BtnSetMode)
            Assert.Equal(2, f.TabControl2.SelectedIndex)
            Assert.Equal("0xA2", f.lbi2cslvadr.Text)
            Assert.False(f.CBGCSetMode.Checked Or f.CBSetAddrGC.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub WriteGoesToAPresentSlaveOnly()
        Using rig As New Rig()
            Dim f = rig.Form
            ' On the converter's bus only 40 and A0 answer, as the scan test shows, so a write to
            ' 42 gets no acknowledge.
            f.EditSlvAddr.Text = "40"
            f.EditWrite.Text = "0001"
            rig.Click(f.BtnWrite)
            Assert.Equal("WRITE I2C: OK", f.slb1.Text)
            f.EditSlvAddr.Text = "42"
            rig.Click(f.BtnWrite)
            Assert.Equal("WRITE I2C: NO ACKNOWLEDGE", f.slb1.Text)
            ' The failed write to 42 adds nothing to the memo, so the memo holds only the first
            ' write's line. "0001" is four hex digits, which is two bytes.
            Assert.Equal("2 BYTE(s) WRITTEN" & vbCrLf, f.RTBox.Text)
            f.EditSlvAddr.Text = "40"
            ' An empty write still reaches a present slave, reports OK and logs 0 bytes.
            f.EditWrite.Text = ""
            rig.Click(f.BtnWrite)
            Assert.Equal("WRITE I2C: OK", f.slb1.Text)
            Assert.EndsWith("0 BYTE(s) WRITTEN" & vbCrLf, f.RTBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReadReturnsTheBytesFromTheRegisterPointer()
        Using rig As New Rig()
            Dim f = rig.Form
            f.EditSlvAddr.Text = "40"
            ' The first byte written sets the register pointer. "00AABB" stores AA and BB from
            ' register 0, and the plain "00" moves the pointer back to 0, so the 2-byte read
            ' returns them.
            f.EditWrite.Text = "00AABB"
            rig.Click(f.BtnWrite)
            f.EditWrite.Text = "00"
            rig.Click(f.BtnWrite)
            ' Clearing the memo drops the write lines, so the read line must be all of it. There
            ' is no space between the count and "BYTE(s)".
            f.RTBox.Text = ""
            f.EditRCnt.Value = 2
            rig.Click(f.BtnRead)
            Assert.Equal("READ I2C: OK", f.slb1.Text)
            Assert.Equal("2BYTE(s) READ: [AA] [BB] " & vbCrLf, f.RTBox.Text)
            f.EditSlvAddr.Text = "A2"
            rig.Click(f.BtnRead)
            Assert.Equal("READ I2C: NO ACKNOWLEDGE", f.slb1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChkSlvAndScanFindThePresentSlaves()
        Using rig As New Rig()
            Dim f = rig.Form
            ' The three-digit "040" is expected back in the box as "40" after the check.
            f.EditSlvAddr.Text = "040"
            rig.Click(f.BtnChkSlv)
            Assert.Equal("OK 40", f.LbChkSlv.Text & " " & f.EditSlvAddr.Text)
            f.EditSlvAddr.Text = "42"
            rig.Click(f.BtnChkSlv)
            Assert.Equal("BAD", f.LbChkSlv.Text)
            rig.Click(f.BtnScan)
            Assert.Equal("SCAN I2C: OK", f.slb1.Text)
            ' Scan lists each answering address in square brackets, followed by a space.
            Assert.Equal("2 DEVICES(s) FOUND: [40] [A0] " & vbCrLf, f.RTBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub GetSclReadsWhatSetSclSet()
        Using rig As New Rig()
            Dim f = rig.Form
            f.EditSCL.Text = "400"
            rig.Click(f.BtnSetSCL)
            Assert.Equal("400 kHz", f.Lbfreq.Text)
            ' The label is blanked so that the next assertion can only pass if Get SCL writes 400
            ' kHz into it again.
            f.Lbfreq.Text = ""
            rig.Click(f.BtnGetSCL)
            Assert.Equal("GET SCL: OK", f.slb1.Text)
            Assert.Equal("400 kHz", f.Lbfreq.Text)
        End Using
    End Sub
End Class
