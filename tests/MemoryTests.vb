''' <summary>The Memory tab's writes and reads against the converter's 64 KiB.</summary>
Public Class MemoryTests

    <Fact>
    Public Sub WritesReadBack()
        Using rig As New Rig()
            Dim f = rig.Form
            ' Each write address is matched by the read address, so every read button reads back
            ' what was just written.
            f.edwraddr.Text = "0100"
            f.edrdaddr.Text = "0100"
            f.edwrbyte.Text = "AB"
            ' Button1, Button2 and Button4 write a byte, a word and a block. Button5, Button8 and
            ' Button6 read them back, and each read appends one memo line.
            rig.Click(f.Button1)
            Assert.Equal("MEM WR BYTE: OK", f.slb1.Text)
            rig.Click(f.Button5)
            f.edwraddr.Text = "0200"
            f.edrdaddr.Text = "0200"
            f.edwrword.Text = "BEEF"
            rig.Click(f.Button2)
            Assert.Equal("MEM WR WORD: OK", f.slb1.Text)
            rig.Click(f.Button8)
            f.edwraddr.Text = "0300"
            f.edrdaddr.Text = "0300"
            f.edwrblock.Text = "000102FF"
            ' nud1 gives the block length, 4 here, matching the four bytes of 000102FF. The read
            ' shows each byte in brackets without leading zeros.
            f.nud1.Value = 4
            rig.Click(f.Button4)
            Assert.Equal("MEM WR BLOCK: OK", f.slb1.Text)
            rig.Click(f.Button6)
            Assert.Equal("READ BYTE: 0xAB" & vbCrLf & "READ WORD: 0xBEEF" & vbCrLf & "4 Byte(s) read: [0][1][2][FF]" & vbCrLf, f.RTBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReadsShowADwordByteByByte()
        Using rig As New Rig()
            Dim f = rig.Form
            f.edwraddr.Text = "0100"
            ' The dword is stored low byte first, so 0100 holds 78 56 34 12. The byte read gives
            ' 78, the word 5678, the dword 12345678 and a 3-byte block [78][56][34].
            f.edwrdword.Text = "12345678"
            rig.Click(f.Button3)
            Assert.Equal("MEM WR DWORD: OK", f.slb1.Text)
            f.edrdaddr.Text = "0100"
            f.nud1.Value = 3
            For Each button In {f.Button5, f.Button8, f.Button7, f.Button6}
                rig.Click(button)
            Next
            Assert.Equal("MEM RD BLOCK: OK", f.slb1.Text)
            Assert.Equal("READ BYTE: 0x78" & vbCrLf & "READ WORD: 0x5678" & vbCrLf & "READ DWORD: 0x12345678" & vbCrLf &
                         "3 Byte(s) read: [78][56][34]" & vbCrLf, f.RTBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AccessPastTheEndOrUnconnectedShowsTheErrorOnly()
        Using rig As New Rig()
            Dim f = rig.Form
            ' Memory ends at FFFF, so a byte there fits but a word needs FFFF and 10000 and
            ' reports ADDRESS ERROR. From FFFE a word fits, while a dword and a 3-byte block do
            ' not.
            f.edwraddr.Text = "FFFF"
            rig.Click(f.Button1)
            Assert.Equal("MEM WR BYTE: OK", f.slb1.Text)
            rig.Click(f.Button2)
            Assert.Equal("MEM WR WORD: ADDRESS ERROR", f.slb1.Text)
            f.edrdaddr.Text = "FFFE"
            rig.Click(f.Button8)
            Assert.Equal("MEM RD WORD: OK", f.slb1.Text)
            rig.Click(f.Button7)
            Assert.Equal("MEM RD DWORD: ADDRESS ERROR", f.slb1.Text)
            f.nud1.Value = 3
            rig.Click(f.Button6)
            Assert.Equal("MEM RD BLOCK: ADDRESS ERROR", f.slb1.Text)
            f.RTBox.Text = ""
            rig.Click(f.DisconnectToolStripMenuItem)
            ' After Disconnect a read only sets the status to NOT CONNECTED and writes nothing to
            ' the memo, which was cleared just before.
            rig.Click(f.Button5)
            Assert.Equal("MEM RD BYTE: NOT CONNECTED", f.slb1.Text)
            Assert.Equal("", f.RTBox.Text)
        End Using
    End Sub
End Class
