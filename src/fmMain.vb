''' <summary>
''' Drives a network-attached I2C adapter through the native LANIICMS.dll API from one Windows Forms
''' window. On load the form registers two callbacks and an ID string with initnetiic; the library
''' then reports interrupts and slave-mode data through IRQCallBack and SlaveCallBack, which may run
''' off the UI thread and so marshal their output into RTBox. The host and port saved by
''' btSetServerValues are kept in sServer and iTCPPort and used by the Connect menu item, the only
''' place a connection is opened. Most button handlers parse hex or decimal text from their edit
''' boxes, make one blocking library call with a timeout argument, and show geterrorstring of the
''' result in the status label slb1, appending any data to RTBox.
''' </summary>
Public Class fmMain
#Region "IMPORTS"
    ''' <summary>
    ''' Takes a ByRef UInt32 destination and a plain numeric source, so GetByte can pass a native
    ''' address as a number and receive the copied byte in the low end of a local integer.
    ''' </summary>
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As UInt32, ByVal Source As UInt32, ByVal Length As Integer)
    Private Delegate Sub DIRQCallBack()
    ''' <summary>
    ''' Matches the native slave callback: the received data arrives as a numeric address plus a
    ''' byte count, not as a managed array.
    ''' </summary>
    Private Delegate Sub DSlaveCallBack(ByVal pi2cdata As UInteger, ByVal wSize As UShort)
    Private Declare Function geterrorstring Lib "LANIICMS.dll" (ByVal dwerr As UInteger) As String
    ''' <summary>
    ''' Registers both callbacks and an ID string; the Load handler treats any nonzero return as
    ''' success, unlike the RET_OK convention of the other calls.
    ''' </summary>
    Private Declare Function initnetiic Lib "LANIICMS.dll" (ByVal pIRQCallBack As DIRQCallBack, ByVal pSlaveCallBack As DSlaveCallBack, ByVal IDString As String) As UInteger
    Private Declare Function connect Lib "LANIICMS.dll" (ByVal shost As String, ByVal iport As Integer, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function disconnect Lib "LANIICMS.dll" () As UInteger
    Private Declare Function connected Lib "LANIICMS.dll" () As UInteger
    Private Declare Function geti2cstatusstring Lib "LANIICMS.dll" (ByVal wstatus As UInt16) As String
    ''' <summary>
    ''' Buffers are handed over by passing the first array element ByRef, so callers give the
    ''' library the start of a byte array.
    ''' </summary>
    Private Declare Function writei2c Lib "LANIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef pi2cdata As Byte, ByVal wSize As UShort, ByRef wstatus As UShort, ByVal dwTimeOut As UInteger) As UInteger
    ''' <summary>
    ''' wSize is ByRef: it carries the requested count in and the count actually read out.
    ''' </summary>
    Private Declare Function readi2c Lib "LANIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef pi2cdata As Byte, ByRef wSize As UShort, ByRef wstatus As UShort, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function scani2c Lib "LANIICMS.dll" (ByRef pi2cdata As Byte, ByRef ucSize As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setsclhilo Lib "LANIICMS.dll" (ByVal wSCLH As UInt16, ByVal wSCLL As UInt16, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function getsclhilo Lib "LANIICMS.dll" (ByRef wSCLH As UInt16, ByRef wSCLL As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function setscl Lib "LANIICMS.dll" (ByVal dwfreq As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function getscl Lib "LANIICMS.dll" (ByRef dwfreq As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function resetirq Lib "LANIICMS.dll" (ByRef ucIRQMode As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function wrdi2c Lib "LANIICMS.dll" (ByVal ucSlvAddr As Byte, ByVal pwrdata As Byte, ByVal wwrSize As UInt16, ByRef prddata As Byte, ByRef wrdsize As UInt16, ByRef wstatus As UInt16, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setmode Lib "LANIICMS.dll" (ByRef ucmode As Byte, ByRef ucSlvAddr As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function writei2cslavebuf Lib "LANIICMS.dll" (ByRef pi2cdata As Byte, ByVal wSize As UInt16, ByVal ucEvent As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function seti2cslvaddr Lib "LANIICMS.dll" (ByRef ucSlvAddr As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function chkslvaddr Lib "LANIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef ucConnected As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setgar Lib "LANIICMS.dll" (ByVal ucVal1 As Byte, ByVal ucVal2 As Byte, ByVal ucVal3 As Byte, ByVal ucVal4 As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setsubr Lib "LANIICMS.dll" (ByVal ucVal1 As Byte, ByVal ucVal2 As Byte, ByVal ucVal3 As Byte, ByVal ucVal4 As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setshar Lib "LANIICMS.dll" (ByVal ucVal1 As Byte, ByVal ucVal2 As Byte, ByVal ucVal3 As Byte, ByVal ucVal4 As Byte, ByVal ucVal5 As Byte, ByVal ucVal6 As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setip Lib "LANIICMS.dll" (ByVal ucVal1 As Byte, ByVal ucVal2 As Byte, ByVal ucVal3 As Byte, ByVal ucVal4 As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function settcpport Lib "LANIICMS.dll" (ByVal wPort As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function setudpport Lib "LANIICMS.dll" (ByVal wPort As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function loadfactoryconfig Lib "LANIICMS.dll" (ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function reinit Lib "LANIICMS.dll" (ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function getnetconfig Lib "LANIICMS.dll" (ByRef pNetConfig As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memwr8bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByVal ucVal As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memwr16bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByVal wVal As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memwr32bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByVal dwVal As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memwrblock Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByRef pmemdata As Byte, ByVal wSize As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memrd8bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByRef ucVal As Byte, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memrd16bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByRef wVal As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memrd32bit Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByRef dwVal As UInt32, ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function memrdblock Lib "LANIICMS.dll" (ByVal wAddr As UInt32, ByRef pmemdata As Byte, ByRef wSize As UInt32, ByVal dwTimeOut As UInt32) As UInteger

    Private Declare Function savesettings Lib "LANIICMS.dll" (ByVal dwTimeOut As UInt32) As UInteger
    Private Declare Function resetsettings Lib "LANIICMS.dll" (ByVal dwTimeOut As UInt32) As UInteger
#End Region
    ''' <summary>
    ''' Kept as form fields so the delegates given to initnetiic stay referenced for the form's
    ''' lifetime while native code may still call them.
    ''' </summary>
    Private pIRQCallBack As New DIRQCallBack(AddressOf IRQCallBack)
    Private pSlaveCallBack As New DSlaveCallBack(AddressOf SlaveCallBack)
    ''' <summary>
    ''' Zero means success for the library calls, and connected() also returns it when a link is
    ''' open, so handlers compare against it before connecting or disconnecting.
    ''' </summary>
    Private Const RET_OK As UInteger = 0
    Private Const szIDString = "NETIICMS_VBDemo_MsgID"
    ''' <summary>
    ''' Holds the initnetiic result; it is tested only once, in the Load handler, to set the status
    ''' text.
    ''' </summary>
    Private wPrivateMsg As UInteger

    ''' <summary>
    ''' Target host and port for connect; set to defaults in Load and replaced only through
    ''' btSetServerValues while disconnected.
    ''' </summary>
    Private sServer As String
    Private iTCPPort As Integer
    ''' <summary>
    ''' Invoke target used by the callbacks so text is appended on the UI thread.
    ''' </summary>
    Public Sub UpdateTextMethod(ByVal strMessage As String)
        RTBox.AppendText(strMessage)
    End Sub
    Public Delegate Sub UpdateRTBoxHandler(ByVal strMessage As String)

    ''' <summary>
    ''' Called by the library on a device interrupt; it only logs the word INTERRUPT.
    ''' </summary>
    Public Sub IRQCallBack()
        ' The library may call in from its own thread, so the append is marshalled through
        ' Me.Invoke, which waits until the UI thread has run it.
        If RTBox.InvokeRequired Then
            Dim updatecall As New UpdateRTBoxHandler(AddressOf UpdateTextMethod)
            Me.Invoke(updatecall, "INTERRUPT" + ControlChars.CrLf)
        Else
            RTBox.AppendText("INTERRUPT" + ControlChars.CrLf)
        End If

    End Sub
    ''' <summary>
    ''' Reads one byte from the native address lptr + Index; for example lptr 0x1000 and Index 3
    ''' read the byte at 0x1003.
    ''' </summary>
    Public Function GetByte(ByVal lptr As UInt32, ByVal Index As UInt32)
        Dim ulptr As UInt32

        Dim uleax As UInt32

        ulptr = lptr + Index
        Dim b As Byte
        ' b is still zero here, so uleax starts at zero and after the one-byte copy its upper
        ' three bytes stay zero, leaving only the copied byte in the value.
        uleax = b
        CopyMemory(uleax, ulptr, 1)
        b = uleax


        Return b

    End Function
    ''' <summary>
    ''' Called by the library when slave data arrives; it formats each byte through GetByte, e.g.
    ''' three bytes 0x01, 0xA0, 0xFF become "[0x1] [0xA0] [0xFF] ", since Hex adds no leading zero.
    ''' </summary>
    Public Sub SlaveCallBack(ByVal pi2cdata As UInt32, ByVal wSize As UInt16)
        Dim wIndex As UInt16
        Dim sBufStr As String

        sBufStr = ""
        For wIndex = 0 To wSize - 1
            sBufStr = sBufStr & "[0x" & Hex(GetByte(pi2cdata, wIndex)) & "] "
        Next
        ' Same thread marshalling as IRQCallBack; the whole line is built first so it is appended
        ' in one call.
        If RTBox.InvokeRequired Then
            Dim updatecall As New UpdateRTBoxHandler(AddressOf UpdateTextMethod)
            Me.Invoke(updatecall, sBufStr + ControlChars.CrLf)
        Else
            RTBox.AppendText(sBufStr + ControlChars.CrLf)
        End If


    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        Dim dwret As UInteger
        ' A connect is tried only when connected() does not report an open link; if already
        ' connected, the status label is left as it is.
        dwret = connected()
        If dwret <> RET_OK Then
            dwret = connect(sServer, iTCPPort, 1000)
            If dwret = RET_OK Then
                slb1.Text = "CONNECTED"
            Else
                slb1.Text = "UNABLE TO CONNECT"
            End If
        End If
    End Sub

    Private Sub DisconnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisconnectToolStripMenuItem.Click
        Dim dwret As UInteger
        ' Disconnect is called only while a link is open, and the label changes only when
        ' disconnect itself succeeds.
        dwret = connected()
        If dwret = RET_OK Then
            dwret = disconnect()
            If dwret = RET_OK Then
                slb1.Text = "DISCONNECTED"
            End If
        End If
    End Sub

    Private Sub btSetServerValues_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetServerValues.Click
        Dim dwret As UInteger
        ' The target can change only while disconnected, so an open connection keeps its host and
        ' port; new values take effect on the next Connect.
        dwret = connected()
        If dwret <> RET_OK Then
            sServer = edHost.Text
            ' The port text is converted to an Integer implicitly, so non-numeric text throws
            ' here.
            iTCPPort = edPort.Text
        Else
            MessageBox.Show("CLIENT IS CONNECTED!")
        End If
    End Sub

    Private Sub fmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sServer = "192.168.1.100"
        iTCPPort = 5000
        ' The library is set up once per form load with both callbacks; nothing else reads
        ' szIDString.
        wPrivateMsg = initnetiic(pIRQCallBack, pSlaveCallBack, szIDString)

        If wPrivateMsg > 0 Then
            slb1.Text = "INITNETIIC OK"
        Else
            slb1.Text = "INITNETIIC FAILED"
        End If
    End Sub


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim dwret As UInteger
        ' Receives the device's network settings as 25 bytes: bytes 0 to 5 shown in hex, then
        ' four-byte groups for gateway, subnet and IP, then two-byte TCP and UDP ports.
        Dim NetConfig(0 To 24) As Byte

        Dim sRes As String

        dwret = getnetconfig(NetConfig(0), 1000)
        If dwret = RET_OK Then
            ' The six bytes are shown in order as hex joined with dashes, e.g. 0, 8, 0xDC, 1, 2, 3
            ' gives "0-8-DC-1-2-3".
            sRes = Hex(NetConfig(0)) & "-" & Hex(NetConfig(1)) & "-" & Hex(NetConfig(2)) & "-" & Hex(NetConfig(3)) & "-" & Hex(NetConfig(4)) & "-" & Hex(NetConfig(5))
            lbShar.Text = sRes
            ' Each four-byte address group is stored lowest byte first, so it is printed from the
            ' highest index down; bytes 8 to 11 holding 1, 1, 168, 192 display as 192.168.1.1.
            sRes = NetConfig(11).ToString & "." & NetConfig(10).ToString & "." & NetConfig(9).ToString & "." & NetConfig(8).ToString
            lbGar.Text = sRes
            sRes = NetConfig(15).ToString & "." & NetConfig(14).ToString & "." & NetConfig(13).ToString & "." & NetConfig(12).ToString
            lbSubr.Text = sRes
            sRes = NetConfig(19).ToString & "." & NetConfig(18).ToString & "." & NetConfig(17).ToString & "." & NetConfig(16).ToString
            lbIp.Text = sRes
            ' Ports are little-endian pairs: byte 20 = 0x88 and byte 21 = 0x13 give 19 * 256 + 136
            ' = 5000.
            sRes = (NetConfig(21) * 256 + NetConfig(20)).ToString
            lbTCP.Text = sRes
            sRes = (NetConfig(23) * 256 + NetConfig(22)).ToString
            lbUDP.Text = sRes
        Else
            slb1.Text = "GET CONFIG: " & geterrorstring(dwret)
        End If

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim ucVal As Byte

        ' Prefixing "&H" makes VB's implicit string conversion read the text as hex, so "1F"
        ' becomes 31; non-hex text throws before any library call.
        wAddr = "&H" & edwraddr.Text
        ucVal = "&H" & edwrbyte.Text
        ' The byte write and the word and dword writes below share the address box edwraddr and
        ' differ only in the value box and library call.
        dwret = memwr8bit(wAddr, ucVal, 1000)
        slb1.Text = "MEM WR BYTE: " & geterrorstring(dwret)

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim wVal As UInteger

        wAddr = "&H" & edwraddr.Text
        wVal = "&H" & edwrword.Text
        dwret = memwr16bit(wAddr, wVal, 1000)
        slb1.Text = "MEM WR WORD: " & geterrorstring(dwret)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim dwVal As UInteger

        wAddr = "&H" & edwraddr.Text
        dwVal = "&H" & edwrdword.Text
        dwret = memwr32bit(wAddr, dwVal, 1000)
        slb1.Text = "MEM WR DWORD: " & geterrorstring(dwret)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim wIndex As Long
        Dim wBytes(0 To 1024) As Byte
        Dim wBytesSend As UInteger
        Dim sEditStr As String

        wAddr = "&H" & edwraddr.Text
        sEditStr = edwrblock.Text
        ' Two hex characters make one byte, so "0A1B" gives wBytesSend 2 and the bytes 0x0A and
        ' 0x1B.
        wBytesSend = Len(sEditStr) / 2
        ' Each pass converts the first two characters and then removes them, so the string shrinks
        ' from the front until all pairs are used.
        For wIndex = 0 To wBytesSend - 1
            wBytes(wIndex) = "&H" & sEditStr.Substring(0, 2)
            sEditStr = sEditStr.Remove(0, 2)
        Next
        ' The buffer holds 1025 bytes; only the first wBytesSend are passed as data.
        dwret = memwrblock(wAddr, wBytes(0), wBytesSend, 1000)
        slb1.Text = "MEM WR BLOCK: " & geterrorstring(dwret)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim ucVal As Byte

        ' The read handlers share edrdaddr as the address; the value appears in RTBox only when
        ' the call returns RET_OK, while the status label always shows the result string.
        wAddr = "&H" & edrdaddr.Text
        dwret = memrd8bit(wAddr, ucVal, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText("READ BYTE: 0x" + Hex(ucVal) + ControlChars.CrLf)
        End If
        slb1.Text = "MEM RD BYTE: " & geterrorstring(dwret)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim wVal As UShort

        wAddr = "&H" & edrdaddr.Text
        dwret = memrd16bit(wAddr, wVal, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText("READ WORD: 0x" + Hex(wVal) + ControlChars.CrLf)
        End If
        slb1.Text = "MEM RD WORD: " & geterrorstring(dwret)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim dwVal As UInteger

        wAddr = "&H" & edrdaddr.Text
        dwret = memrd32bit(wAddr, dwVal, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText("READ DWORD: 0x" + Hex(dwVal) + ControlChars.CrLf)
        End If
        slb1.Text = "MEM RD DWORD: " & geterrorstring(dwret)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim dwret As UInteger
        Dim wAddr As UInteger
        Dim wSize As UInteger
        Dim wIndex As Long
        Dim wBytes(0 To 1024) As Byte
        Dim sBufStr As String
        wAddr = "&H" & edrdaddr.Text
        ' nud1 gives the requested count; memrdblock takes wSize ByRef and may return the number
        ' of bytes actually read, which is what is printed.
        wSize = nud1.Value
        dwret = memrdblock(wAddr, wBytes(0), wSize, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText(wSize.ToString & " Byte(s) read: ")
            ' With a zero count only the "0 Byte(s) read: " prefix is written, and the hex loop is
            ' skipped.
            If wSize > 0 Then
                sBufStr = ""
                For wIndex = 0 To wSize - 1
                    sBufStr = sBufStr & "[" & Hex(wBytes(wIndex)) & "]"
                Next
                RTBox.AppendText(sBufStr + ControlChars.CrLf)
            End If
        End If

        slb1.Text = "MEM RD BLOCK: " & geterrorstring(dwret)

    End Sub

    Private Sub BtnSetMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMode.Click
        Dim dwret As UInteger
        Dim ucMode As Byte
        Dim ucSlvAddr As Byte
        ' Radio buttons map to mode codes 1 master, 2 slave, 3 the RBProg mode, and 0 when none is
        ' checked.
        If RBMaster.Checked Then
            ucMode = &H1
        ElseIf RBSlave.Checked Then
            ucMode = &H2
        ElseIf RBProg.Checked Then
            ucMode = &H3
        Else
            ucMode = &H0
        End If
        ucSlvAddr = "&H" & EditConSlvAddr.Text
        ' Bit 0 of the slave address carries the general-call flag; Convert.ToByte(True) is 1, so
        ' "A0" with the box checked sends 0xA1.
        ucSlvAddr = ucSlvAddr Or Convert.ToByte(CBGCSetMode.Checked)
        ' Mode and address go ByRef, so the values shown below are those left by the library call.
        dwret = setmode(ucMode, ucSlvAddr, 1000)
        If dwret = RET_OK Then
            ' The label shows the 7-bit address field with bit 0 masked off, adding "+ GC" when
            ' that bit is set, e.g. 0xA1 shows "0xA0 + GC".
            If ucSlvAddr And &H1 Then
                lbi2cslvadr.Text = "0x" + Hex(ucSlvAddr And &HFE) + " + GC"
            Else
                lbi2cslvadr.Text = "0x" + Hex(ucSlvAddr And &HFE)
            End If
            EditI2CSlvAdr.Text = Hex(ucSlvAddr And &HFE)
            EditConSlvAddr.Text = Hex(ucSlvAddr And &HFE)
            ' A nonzero And result converts to True, so both general-call boxes follow bit 0 and
            ' stay in step with BtnSetI2CSlvAdr.
            CBGCSetMode.Checked = ucSlvAddr And &H1
            CBSetAddrGC.Checked = ucSlvAddr And &H1
            RBMaster.Checked = ucMode = 1
            RBSlave.Checked = ucMode = 2
            RBProg.Checked = ucMode = 3
            ' Modes 1 to 3 select tabs 0 to 2 in TabControl2.
            TabControl2.SelectedIndex = ucMode - 1
        End If
        slb1.Text = "SET MODE: " & geterrorstring(dwret)
    End Sub

    Private Sub ClearMemoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearMemoToolStripMenuItem.Click
        RTBox.Text = ""
    End Sub

    Private Sub BtnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWrite.Click
        Dim dwret As UInteger
        Dim ucSlvAddr As UInteger
        Dim wWriteBytes(0 To 1024) As Byte
        Dim wBytesSend As UInteger
        Dim wIndex As Long
        Dim sEditStr As String
        Dim wstatus As UInteger

        ucSlvAddr = "&H" & EditSlvAddr.Text
        sEditStr = EditWrite.Text
        ' Same two-characters-per-byte parsing as the memory block write, into a 1025-byte buffer.
        wBytesSend = Len(sEditStr) / 2
        For wIndex = 0 To wBytesSend - 1
            wWriteBytes(wIndex) = "&H" & sEditStr.Substring(0, 2)
            sEditStr = sEditStr.Remove(0, 2)
        Next
        ' The bus status word returned in wstatus is not displayed; only the return code decides
        ' the RTBox message.
        dwret = writei2c(ucSlvAddr, wWriteBytes(0), wBytesSend, wstatus, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText(wBytesSend.ToString & " BYTE(s) WRITTEN" + ControlChars.CrLf)
        End If
        slb1.Text = "WRITE I2C: " & geterrorstring(dwret)

    End Sub

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        Dim dwret As UInteger
        Dim ucSlvAddr As Byte
        Dim wReadBytes(0 To 1024) As Byte
        Dim wBytesRead As UInteger
        Dim wIndex As UInteger
        Dim wstatus As UInteger
        Dim sBufStr As String

        ucSlvAddr = "&H" & EditSlvAddr.Text
        ' The requested count from EditRCnt goes in through the ByRef size and comes back as the
        ' number of bytes read, which controls how many bytes are printed.
        wBytesRead = EditRCnt.Value
        EditRCnt.Value = wBytesRead
        dwret = readi2c(ucSlvAddr, wReadBytes(0), wBytesRead, wstatus, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText(wBytesRead.ToString + "BYTE(s) READ: ")
            If wBytesRead > 0 Then
                sBufStr = ""
                For wIndex = 0 To wBytesRead - 1
                    sBufStr = sBufStr & "[" & Hex(wReadBytes(wIndex)) & "] "
                Next
                RTBox.AppendText(sBufStr + ControlChars.CrLf)
            End If
        End If

        slb1.Text = "READ I2C: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnChkSlv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChkSlv.Click
        Dim dwret As UInteger
        Dim uciSlvAddr As Byte
        Dim ucConnected As Byte
        uciSlvAddr = "&H" & EditSlvAddr.Text
        ' The library sets ucConnected to 1 when a device answers at the address; any other value
        ' shows BAD.
        dwret = chkslvaddr(uciSlvAddr, ucConnected, 1000)
        If dwret = RET_OK Then
            If ucConnected = 1 Then
                LbChkSlv.Text = "OK"
            Else
                LbChkSlv.Text = "BAD"
            End If
            ' Writes the address back in canonical hex, e.g. "0a0" becomes "A0".
            EditSlvAddr.Text = Hex(uciSlvAddr)
        End If
        slb1.Text = "CHECK SLAVE ADDR: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnScan.Click
        Dim dwret As UInteger
        ' The scan fills up to 129 address bytes and reports the count in a Byte.
        Dim wBytes(0 To 128) As Byte
        Dim wIndex, wSizeCnt As Byte
        Dim sBufStr As String

        ' The scan gets a timeout argument of 5000 rather than the 1000 used elsewhere.
        dwret = scani2c(wBytes(0), wSizeCnt, 5000)
        If dwret = RET_OK Then
            If wSizeCnt > 0 Then
                RTBox.AppendText(wSizeCnt.ToString + " DEVICES(s) FOUND: ")
                sBufStr = ""
                For wIndex = 0 To wSizeCnt - 1
                    sBufStr = sBufStr & "[" & Hex(wBytes(wIndex)) & "] "
                Next
                RTBox.AppendText(sBufStr + ControlChars.CrLf)
            Else
                RTBox.AppendText("---NO DEVICES FOUND---" + ControlChars.CrLf)
            End If

        End If
        slb1.Text = "SCAN I2C: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnSetSCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSCL.Click
        Dim dwret As UInteger
        Dim dwSCLSetVal As UInteger
        ' The box holds kHz and the library takes Hz, so 100 becomes 100000; the label divides
        ' back and rounds, showing "100 kHz".
        dwSCLSetVal = Convert.ToInt32(EditSCL.Text) * 1000
        dwret = setscl(dwSCLSetVal, 1000)
        If dwret = RET_OK Then
            Lbfreq.Text = System.Math.Round(dwSCLSetVal / 1000).ToString & " kHz"
        Else
            Lbfreq.Text = "--- Hz"
        End If
        slb1.Text = "SET SCL: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnGetSCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetSCL.Click
        Dim dwret As UInteger
        Dim dwSCLGetVal As UInteger

        ' getscl fills the frequency in Hz, shown rounded to whole kHz, e.g. 399600 shows "400
        ' kHz".
        dwret = getscl(dwSCLGetVal, 1000)
        If dwret = RET_OK Then
            Lbfreq.Text = System.Math.Round(dwSCLGetVal / 1000).ToString & " kHz"
        Else
            Lbfreq.Text = "--- kHz"
        End If

        slb1.Text = "GET SCL: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnSetIRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetIRQ.Click
        Dim dwret As UInteger
        Dim ucIrqMode As Byte
        ' Radio buttons map to IRQ modes 0, 1 and 2, with mode 2 used when neither of the first
        ' two is checked.
        If RBirq0.Checked Then
            ucIrqMode = &H0
        ElseIf RBirq1.Checked Then
            ucIrqMode = &H1
        Else
            ucIrqMode = &H2
        End If
        ' The mode goes ByRef, so the radio buttons are then set from the value left by the
        ' library; any value other than 0, 1 or 2 shows as mode 0.
        dwret = resetirq(ucIrqMode, 1000)
        If dwret = RET_OK Then
            Select Case ucIrqMode
                Case &H0
                    RBirq0.Checked = True
                Case &H1
                    RBirq1.Checked = True
                Case &H2
                    RBirq2.Checked = True
                Case Else
                    RBirq0.Checked = True
            End Select
        End If
        slb1.Text = "ReSet IRQ: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnSetI2CSlvAdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetI2CSlvAdr.Click
        Dim dwret As UInteger
        Dim uciSlvAddr As Byte
        uciSlvAddr = "&H" & EditI2CSlvAdr.Text
        ' Same bit 0 general-call encoding as BtnSetMode, and on success the same labels and boxes
        ' are updated so both tabs agree.
        uciSlvAddr = uciSlvAddr Or Convert.ToByte(CBSetAddrGC.Checked)
        dwret = seti2cslvaddr(uciSlvAddr, 1000)
        If dwret = RET_OK Then
            If uciSlvAddr And &H1 Then
                lbi2cslvadr.Text = "0x" + Hex(uciSlvAddr And &HFE) + " + GC"
            Else
                lbi2cslvadr.Text = "0x" + Hex(uciSlvAddr And &HFE)
            End If
            EditI2CSlvAdr.Text = Hex(uciSlvAddr And &HFE)
            EditConSlvAddr.Text = Hex(uciSlvAddr And &HFE)
            CBGCSetMode.Checked = uciSlvAddr And &H1
            CBSetAddrGC.Checked = uciSlvAddr And &H1
        End If

        slb1.Text = "SET SLAVE ADDR: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnWriteSlvBuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWriteSlvBuf.Click
        Dim dwret As UInteger
        Dim wSlaveBytes(0 To 2048) As Byte
        Dim sEditStr, sIntOUT As String
        Dim ucIntOut As Byte
        Dim wBytesSend As UInteger
        Dim wIndex As Long

        ' The check box becomes the event flag 0 or 1 sent with the data, and also picks the text
        ' logged after a successful write.
        ucIntOut = Convert.ToByte(CBIntOut.Checked)
        sEditStr = EditSlvBuf.Text
        ' Hex pairs are parsed as in the other write handlers, here into a 2049-byte buffer.
        wBytesSend = Len(sEditStr) / 2
        sIntOUT = ""
        Select Case ucIntOut
            Case 0
                sIntOUT = "WITHOUT EVENT"
            Case 1
                sIntOUT = "WITH EVENT"
        End Select
        For wIndex = 0 To wBytesSend - 1
            wSlaveBytes(wIndex) = "&H" & sEditStr.Substring(0, 2)
            sEditStr = sEditStr.Remove(0, 2)
        Next
        dwret = writei2cslavebuf(wSlaveBytes(0), wBytesSend, ucIntOut, 1000)
        If dwret = RET_OK Then
            RTBox.AppendText(wBytesSend.ToString & " BYTE(s) WRITTEN TO SLAVE_BUF" + ControlChars.CrLf)
            RTBox.AppendText(sIntOUT + ControlChars.CrLf)
        End If
        slb1.Text = "WRITE I2C: " & geterrorstring(dwret)

    End Sub

    Private Sub BtnReInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReInit.Click
        Dim dwret As UInteger
        dwret = reinit(1000)
        slb1.Text = "REINIT...: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnLoadFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoadFactory.Click
        slb1.Text = "LOAD FACTORY SETTINGS...: " & geterrorstring(loadfactoryconfig(1000))

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Btn_TCPPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_TCPPort.Click
        Dim dwret As UInteger
        Dim wPort As UInteger
        ' Parsing and writing the number back normalises the box, e.g. "05000" becomes "5000",
        ' before it is sent.
        wPort = Convert.ToInt32(Edit_TCPPort.Text)
        Edit_TCPPort.Text = wPort.ToString
        dwret = settcpport(wPort, 1000)
        slb1.Text = "SET TCP PORT: " & geterrorstring(dwret)
    End Sub

    Private Sub Btn_UDPPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_UDPPort.Click
        Dim dwret As UInteger
        Dim wPort As UInteger
        wPort = Convert.ToInt32(Edit_UDPPort.Text)
        Edit_UDPPort.Text = wPort.ToString
        dwret = setudpport(wPort, 1000)
        slb1.Text = "SET UDP PORT: " & geterrorstring(dwret)

    End Sub
    ''' <summary>
    ''' Reads the numeric field at position iPosi (1 to 6) from fixed-width masked text: each field
    ''' is three characters at offset 4 * (iPosi - 1), trimmed, with blank read as 0.
    ''' </summary>
    Public Function GetIPBytes(ByVal sIP As String, ByVal iPosi As Byte) As Byte
        Dim wPos As Byte
        Dim sIPim As String

        sIPim = ""
        ' Positions 1 to 6 map to offsets 0, 4, 8, 12, 16 and 20; any other position falls back to
        ' offset 0, the first field.
        Select Case iPosi - 1
            Case 0
                wPos = 0
            Case 1
                wPos = 4
            Case 2
                wPos = 8
            Case 3
                wPos = 12
            Case 4
                wPos = 16
            Case 5
                wPos = 20
            Case Else
                wPos = 0
        End Select
        ' For "192.168.  1.100", position 3 takes "  1" at offset 8, which trims to "1" and
        ' returns 1.
        sIPim = sIP.Substring(wPos, 3)
        sIPim = Trim(sIPim)
        If sIPim = "" Then sIPim = "0"
        ' Fields are parsed as decimal, so the MAC box used by BtnSetSHAR also expects decimal
        ' values of up to three digits per field.
        GetIPBytes = Convert.ToInt32(sIPim)


    End Function
    ''' <summary>
    ''' Sends the four fields of the gateway box in text order, first field first; the subnet and IP
    ''' handlers below follow the same pattern.
    ''' </summary>
    Private Sub BtnSetSGAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSGAR.Click
        Dim dwret As UInteger
        Dim wSetIP As String
        Dim uc1, uc2, uc3, uc4 As Byte

        wSetIP = ME_GAR.Text
        uc1 = GetIPBytes(wSetIP, 1)
        uc2 = GetIPBytes(wSetIP, 2)
        uc3 = GetIPBytes(wSetIP, 3)
        uc4 = GetIPBytes(wSetIP, 4)
        dwret = setgar(uc1, uc2, uc3, uc4, 1000)
        slb1.Text = "SET GAR: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnSetSUBR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSUBR.Click
        Dim dwret As UInteger
        Dim wSetIP As String
        Dim uc1, uc2, uc3, uc4 As Byte

        wSetIP = ME_SUBR.Text
        uc1 = GetIPBytes(wSetIP, 1)
        uc2 = GetIPBytes(wSetIP, 2)
        uc3 = GetIPBytes(wSetIP, 3)
        uc4 = GetIPBytes(wSetIP, 4)
        dwret = setsubr(uc1, uc2, uc3, uc4, 1000)
        slb1.Text = "SET SUBR: " & geterrorstring(dwret)
    End Sub

    ''' <summary>
    ''' Like the address handlers but with six fields, read from offsets 0 to 20 of ME_SHAR.
    ''' </summary>
    Private Sub BtnSetSHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSHAR.Click
        Dim dwret As UInteger
        Dim wSetSHAR As String
        Dim uc1, uc2, uc3, uc4, uc5, uc6 As Byte

        wSetSHAR = ME_SHAR.Text
        uc1 = GetIPBytes(wSetSHAR, 1)
        uc2 = GetIPBytes(wSetSHAR, 2)
        uc3 = GetIPBytes(wSetSHAR, 3)
        uc4 = GetIPBytes(wSetSHAR, 4)
        uc5 = GetIPBytes(wSetSHAR, 5)
        uc6 = GetIPBytes(wSetSHAR, 6)
        dwret = setshar(uc1, uc2, uc3, uc4, uc5, uc6, 1000)
        slb1.Text = "SET SHAR: " & geterrorstring(dwret)
    End Sub

    Private Sub BtnSIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSIP.Click
        Dim dwret As UInteger
        Dim wSetIP As String
        Dim uc1, uc2, uc3, uc4 As Byte

        wSetIP = ME_IP.Text
        uc1 = GetIPBytes(wSetIP, 1)
        uc2 = GetIPBytes(wSetIP, 2)
        uc3 = GetIPBytes(wSetIP, 3)
        uc4 = GetIPBytes(wSetIP, 4)
        dwret = setip(uc1, uc2, uc3, uc4, 1000)
        slb1.Text = "SET IP: " & geterrorstring(dwret)
    End Sub

    ''' <summary>
    ''' Only the library result is shown; the form's own fields are not changed by saving or
    ''' resetting.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Dim dwret As UInteger
        dwret = savesettings(1000)
        slb1.Text = "SAVE SETTINGS...: " & geterrorstring(dwret)

    End Sub

    Private Sub btnResetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSettings.Click
        Dim dwret As UInteger
        dwret = resetsettings(1000)
        slb1.Text = "RESET SETTINGS...: " & geterrorstring(dwret)

    End Sub


End Class
