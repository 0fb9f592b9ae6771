''' <summary>
''' Drives a USB-to-I2C adapter through a native library and shows the results in a Windows Forms
''' window. On load, the form hands two callback delegates to initusbiic. The library later calls
''' IRQCallBack for interrupts and SlaveCallBack with received slave data, and both move their text
''' onto the UI thread before appending it to RTBox. Enumerating devices opens the first adapter,
''' and changing the combo box selection reopens another. Each button handler parses hexadecimal
''' text from its edit boxes, calls one library routine with a timeout in milliseconds, compares the
''' result with RET_OK and writes geterrorstring's text to the status label slb1.
''' </summary>
Public Class fmMain
    'callback f
    Private Delegate Sub DIRQCallBack()
    ''' <summary>
    ''' The slave callback receives the data as a raw native address held in a UInteger, plus its
    ''' length in bytes; SlaveCallBack reads it one byte at a time through GetByte.
    ''' </summary>
    Private Delegate Sub DSlaveCallBack(ByVal pi2cdata As UInteger, ByVal wSize As UShort)

    ''' <summary>
    ''' Both delegates are held in fields for the form's lifetime, so the objects passed to
    ''' initusbiic stay referenced while native code may still call them; a delegate created inline
    ''' in the call could be garbage collected.
    ''' </summary>
    Private pIRQCallBack As New DIRQCallBack(AddressOf IRQCallBack)
    Private pSlaveCallBack As New DSlaveCallBack(AddressOf SlaveCallBack)

    'Entry point function defs
    Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef Destination As UInteger, ByVal Source As UInteger, ByVal Length As Integer)
    ''' <summary>
    ''' Registers both callbacks and the ID string with the library; the returned value is kept in
    ''' wPrivateMsg, and any nonzero result is treated as a successful start.
    ''' </summary>
    Private Declare Function initusbiic Lib "USBIICMS.dll" (ByVal pIRQCallBack As DIRQCallBack, ByVal pSlaveCallBack As DSlaveCallBack, ByVal IDString As String) As UInteger
    Private Declare Function enumdevices Lib "USBIICMS.dll" () As Integer
    Private Declare Function getproductversion Lib "USBIICMS.dll" (ByVal Index As Integer) As String
    Private Declare Function getproductname Lib "USBIICMS.dll" (ByVal Index As Integer) As String
    Private Declare Function getserialnumber Lib "USBIICMS.dll" (ByVal Index As Integer) As String
    Private Declare Function opendevicebyindex Lib "USBIICMS.dll" (ByVal Index As Integer) As UInteger
    Private Declare Function opendevicebyserial Lib "USBIICMS.dll" (ByRef pcserialnum As String) As UInteger
    Private Declare Function closedevice Lib "USBIICMS.dll" () As UInteger
    Private Declare Function currentdeviceindex Lib "USBIICMS.dll" () As Integer
    Private Declare Function geti2cstatusstring Lib "USBIICMS.dll" (ByVal wstatus As UInt16) As String
    ''' <summary>
    ''' Buffer parameters declared ByRef As Byte are called with the first element of a byte array,
    ''' so the library receives the start of the whole buffer; callers must size the array for the
    ''' largest transfer.
    ''' </summary>
    Private Declare Function writei2c Lib "USBIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef pi2cdata As Byte, ByVal wSize As UInt16, ByRef wstatus As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    ''' <summary>
    ''' wSize is ByRef so the library can write back a byte count; BtnRead_Click prints that value
    ''' after the call.
    ''' </summary>
    Private Declare Function readi2c Lib "USBIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef pi2cdata As Byte, ByRef wSize As UInt16, ByRef wstatus As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    ''' <summary>
    ''' Fills the buffer with the addresses found and sets ucSize to how many there are.
    ''' </summary>
    Private Declare Function scani2c Lib "USBIICMS.dll" (ByRef pi2cdata As Byte, ByRef ucSize As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function setsclhilo Lib "USBIICMS.dll" (ByVal wSCLH As UInt16, ByVal wSCLL As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function getsclhilo Lib "USBIICMS.dll" (ByRef wSCLH As UInt16, ByRef wSCLL As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function setscl Lib "USBIICMS.dll" (ByVal dwfreq As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function getscl Lib "USBIICMS.dll" (ByRef dwfreq As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function resetirq Lib "USBIICMS.dll" (ByRef ucIRQMode As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function wrdi2c Lib "USBIICMS.dll" (ByVal ucSlvAddr As Byte, ByVal pwrdata As Byte, ByVal wwrSize As UInt16, ByRef prddata As Byte, ByRef wrdsize As UInt16, ByRef wstatus As UInt16, ByVal dwTimeOut As UInteger) As UInteger
    ''' <summary>
    ''' Both arguments are ByRef; BtnSetMode_Click rebuilds its display from ucmode and ucSlvAddr
    ''' after the call, so any values the library writes back are what the user sees.
    ''' </summary>
    Private Declare Function setmode Lib "USBIICMS.dll" (ByRef ucmode As Byte, ByRef ucSlvAddr As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function writei2cslavebuf Lib "USBIICMS.dll" (ByRef pi2cdata As Byte, ByVal wSize As UInt16, ByVal ucEvent As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function seti2cslvaddr Lib "USBIICMS.dll" (ByRef ucSlvAddr As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function chkslvaddr Lib "USBIICMS.dll" (ByVal ucSlvAddr As Byte, ByRef ucConnected As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function geterrorstring Lib "USBIICMS.dll" (ByVal dwerr As UInteger) As String
    Private Declare Function memwr8bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByVal ucVal As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memwr16bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByVal wVal As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memwr32bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByVal dwVal As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memwrblock Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByRef pmemdata As Byte, ByVal wSize As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memrd8bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByRef ucVal As Byte, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memrd16bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByRef wVal As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memrd32bit Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByRef dwVal As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function memrdblock Lib "USBIICMS.dll" (ByVal wAddr As UInteger, ByRef pmemdata As Byte, ByRef wSize As UInteger, ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function savesettings Lib "USBIICMS.dll" (ByVal dwTimeOut As UInteger) As UInteger
    Private Declare Function resetsettings Lib "USBIICMS.dll" (ByVal dwTimeOut As UInteger) As UInteger

    ''' <summary>
    ''' Every handler treats a routine result equal to zero as success; any other value is only
    ''' passed to geterrorstring for the status text.
    ''' </summary>
    Const RET_OK As UInteger = &H0
    Const szIDString As String = "USBIICV2_VBDemo_MsgID"
    ''' <summary>
    ''' Holds initusbiic's return value; only fmMain_Load reads it.
    ''' </summary>
    Private wPrivateMsg As UInteger
    ''' <summary>
    ''' Signature used to pass text from callback threads to UpdateTextMethod on the UI thread.
    ''' </summary>
    Delegate Sub UpdateRTBoxHandler(ByVal strMessage As String)

    Public Sub UpdateTextMethod(ByVal strMessage As String)
        ' Reached through Invoke or directly on the UI thread, since RTBox must be updated from
        ' the thread that created it.
        RTBox.AppendText(strMessage)
    End Sub

    Public Sub IRQCallBack()
        ' The library may call back on a thread other than the one that owns RTBox; in that case
        ' Me.Invoke runs UpdateTextMethod on the UI thread and waits for it to finish.
        If (RTBox.InvokeRequired) Then
            Dim d As New UpdateRTBoxHandler(AddressOf UpdateTextMethod)
            Me.Invoke(d, New Object() {"INTERRUPT" & vbCrLf})
        Else
            RTBox.AppendText("INTERRUPT" & vbCrLf)
        End If
    End Sub

    ''' <summary>
    ''' Copies one byte from native address lptr + Index into a local with RtlMoveMemory.
    ''' Destination is ByRef, so it receives the local's address, while Source is the raw address as
    ''' a number; for example, lptr &amp;H1000 and Index 3 read the byte at &amp;H1003. No return
    ''' type is declared, so the byte comes back as Object.
    ''' </summary>
    Public Function GetByte(ByVal lptr As UInteger, ByVal Index As UInteger)
        Dim lpbyte As Byte
        CopyMemory(lpbyte, lptr + Index, 1)
        GetByte = lpbyte
    End Function

    ''' <summary>
    ''' Formats each received byte as "[0xNN] " and appends the line to RTBox; bytes 5 and &amp;HA0
    ''' give "[0x5] [0xA0] ", since Hex adds no leading zero. With wSize 0 the loop does not run and
    ''' only a line break is appended.
    ''' </summary>
    Public Sub SlaveCallBack(ByVal pi2cdata As UInteger, ByVal wSize As UInt16)
        Dim lpbyte As Long
        Dim str As String
        str = ""
        For lpbyte = 0 To wSize - 1
            str = str & "[0x" & Hex(GetByte(pi2cdata, lpbyte)) & "] "
        Next lpbyte

        If (RTBox.InvokeRequired) Then
            Dim d As New UpdateRTBoxHandler(AddressOf UpdateTextMethod)
            Me.Invoke(d, New Object() {str & vbCrLf})
        Else
            RTBox.AppendText(str & vbCrLf)
        End If
    End Sub

    Private Sub fmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs once when the form loads, before any device is opened, so the callbacks are
        ' registered for the whole session.
        wPrivateMsg = initusbiic(pIRQCallBack, pSlaveCallBack, szIDString)

        If (wPrivateMsg > 0) Then
            slb1.Text = "INIT USB IIC OK"
        Else
            slb1.Text = "INIT USB IIC FAILED"
        End If

    End Sub

    Private Sub BtnEnum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnum.Click
        Dim numofdevs As Integer
        Dim lpInt As Integer
        Dim Ret As UInteger

        ' The list is rebuilt on every click; enumdevices returns the count, and indices 0 to
        ' count minus 1 are passed to getproductname and getserialnumber.
        numofdevs = enumdevices()
        CBDevices.Items.Clear()
        If numofdevs > 0 Then
            For lpInt = 0 To numofdevs - 1
                CBDevices.Items.Add(getproductname(lpInt) + " " + getserialnumber(lpInt))
            Next lpInt
            ' The first adapter is opened at once so the other buttons work without a manual
            ' selection.
            Ret = opendevicebyindex(0)
            If Ret = RET_OK Then
                ' Items.Clear left SelectedIndex at -1, so this assignment raises
                ' SelectedIndexChanged. That handler opens index 0 again and sets the status
                ' label, which the next line then overwrites.
                CBDevices.SelectedIndex = 0
                slb1.Text = "DEVICE >>" + getproductname(0) + " " + getserialnumber(0) + "<< OPENNED"
            Else
                slb1.Text = geterrorstring(Ret)
            End If

        Else
            slb1.Text = "NO DEVICES ATTACHED"
        End If
    End Sub

    Private Sub BtnClearMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClearMemo.Click
        RTBox.Text = ""
    End Sub

    Private Sub CBDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBDevices.SelectedIndexChanged
        Dim Ret As UInteger

        ' Assigning SelectedIndex within this handler raises the event again whenever the value
        ' changes; after a failed open, the -1 assigned below re-enters the handler and passes -1
        ' to opendevicebyindex.
        Ret = opendevicebyindex(CBDevices.SelectedIndex)
        If Ret = RET_OK Then
            ' Aligns the selection with the index the library reports as open; if that equals the
            ' current index, no further event is raised.
            CBDevices.SelectedIndex = currentdeviceindex()
            slb1.Text = "DEVICE >>" + getserialnumber(CBDevices.SelectedIndex) + "<< OPENNED"
        Else
            CBDevices.SelectedIndex = -1
            slb1.Text = geterrorstring(Ret)
        End If
    End Sub

    Private Sub BtnSetMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetMode.Click
        Dim Ret As UInteger
        Dim ucMode, ucSlvAddr As Byte

        ' Maps the radio buttons to mode codes: master 1, slave 2, and 0 when neither is checked.
        If RBMaster.Checked Then
            ucMode = 1
        Else
            If RBSlave.Checked Then
                ucMode = 2
            Else
                ucMode = 0
            End If
        End If

        ' The address is typed as bare hex, and the "&H" prefix lets CByte parse it. Bit 0 then
        ' carries the general-call flag, since Convert.ToByte(True) is 1: "A0" with general call
        ' checked becomes &HA1.
        ucSlvAddr = CByte("&H" & EditConSlvAddr.Text)
        ucSlvAddr = ucSlvAddr Or Convert.ToByte(CBGCSetMode.Checked)

        Ret = setmode(ucMode, ucSlvAddr, 1000)
        If Ret = RET_OK Then
            ' The display masks off bit 0 with And 254, so &HA1 shows as "0xA0 + GC" and both
            ' address boxes get "A0".
            If Convert.ToBoolean(ucSlvAddr And 1) Then
                lbi2cslvadr.Text = "0x" & Hex(ucSlvAddr And 254) & " + GC"
            Else
                lbi2cslvadr.Text = "0x" & Hex(ucSlvAddr And 254)
            End If
            EditI2CSlvAdr.Text = Hex(ucSlvAddr And 254)
            EditConSlvAddr.Text = Hex(ucSlvAddr And 254)
            CBGCSetMode.Checked = Convert.ToBoolean(ucSlvAddr And 1)
            CBSetAddrGC.Checked = Convert.ToBoolean(ucSlvAddr And 1)

            RBMaster.Checked = (ucMode = 1)
            RBSlave.Checked = (ucMode = 2)
            ' Shows the tab for the mode that was set: mode 1 selects tab 0, and mode 2 selects
            ' tab 1.
            TabControl2.SelectedIndex = ucMode - 1

        End If
        slb1.Text = "SET MODE: " & geterrorstring(Ret)
    End Sub

    Private Sub BtnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWrite.Click
        ' An array bound of 1024 gives 1025 elements. The hex text is consumed two characters at a
        ' time from the front: "0A1B" gives byLen 2 and the bytes &H0A and &H1B.
        Dim aData(1024) As Byte
        Dim slvaddr, byLen As UInteger
        Dim lpint As Long
        Dim sdata As String
        Dim ret As UInteger
        Dim wstatus As UInteger

        slvaddr = CUInt("&H" & EditSlvAddr.Text)
        sdata = EditWrite.Text
        byLen = Len(sdata) / 2
        For lpint = 0 To byLen - 1
            aData(lpint) = CByte("&H" & sdata.Substring(0, 2))
            sdata = sdata.Remove(0, 2)
        Next lpint

        ' wstatus receives a status value from the library but is not shown; only the return code
        ' decides success.
        ret = writei2c(slvaddr, aData(0), byLen, wstatus, 1000)
        If ret = RET_OK Then
            RTBox.AppendText(byLen.ToString + " BYTE(s) WRITTEN" & vbCrLf)
        End If
        slb1.Text = "WRITE I2C: " & geterrorstring(ret)
    End Sub

    Private Sub BtnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRead.Click
        Dim aData(1024) As Byte
        Dim slvaddr As Byte
        Dim byLen As UInteger
        Dim lpint As UInteger
        Dim ret, wstatus As UInteger
        Dim sdata As String

        slvaddr = CByte("&H" & EditSlvAddr.Text)
        ' The requested count is read from the up-down control and then written back to it.
        byLen = Convert.ToUInt32(EditRCnt.Value)
        EditRCnt.Value = byLen

        ' byLen goes in as the requested count and, being ByRef, is replaced by whatever the
        ' library reports; that is the count printed below.
        ret = readi2c(slvaddr, aData(0), byLen, wstatus, 1000)
        If (ret = RET_OK) Then
            RTBox.AppendText(byLen.ToString + " BYTE(s) READ: ")
            If (byLen > 0) Then
                sdata = ""
                For lpint = 0 To byLen - 1
                    ' Bytes are printed as "[NN] " without the 0x prefix used by the slave
                    ' callback, e.g. "[3] [FF] ".
                    sdata = sdata + "[" & Hex(aData(lpint)) & "] "
                Next lpint
                RTBox.AppendText(sdata & vbCrLf)
            End If
        End If
        slb1.Text = "READ I2C: " & geterrorstring(ret)
    End Sub

    Private Sub BtnChkSlv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChkSlv.Click
        Dim slvaddr As Byte
        Dim ret As UInteger
        Dim connected As Byte

        slvaddr = CByte("&H" & EditSlvAddr.Text)
        ' connected is filled in by the library; only the value 1 shows "OK", and any other value
        ' shows "BAD".
        ret = chkslvaddr(slvaddr, connected, 1000)
        If ret = RET_OK Then
            If connected = 1 Then
                LbChkSlv.Text = "OK"
            Else
                LbChkSlv.Text = "BAD"
            End If
            ' Rewrites the box in the form Hex produces, so "0a" becomes "A".
            EditSlvAddr.Text = Hex(slvaddr)
        End If
        slb1.Text = "CHECK SLAVE ADDR: " & geterrorstring(ret)
    End Sub

    Private Sub BtnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnScan.Click
        Dim ret As UInteger
        Dim lpint As Byte
        Dim numofdev As Byte
        ' A bound of 128 gives 129 bytes for the returned addresses; the scan gets a 5000 ms
        ' timeout, where the other calls use 1000.
        Dim addresses(128) As Byte
        Dim slvaddr As String

        ret = scani2c(addresses(0), numofdev, 5000)
        If (ret = RET_OK) Then
            ' The zero case gets its own message instead of an empty list.
            If (numofdev > 0) Then
                RTBox.AppendText(numofdev.ToString + " DEVICES(s) FOUND: ")
                slvaddr = ""
                For lpint = 0 To numofdev - 1
                    slvaddr = slvaddr + "[" & Hex(addresses(lpint)) & "] "
                Next lpint
                RTBox.AppendText(slvaddr & vbCrLf)
            Else
                RTBox.AppendText("---NO DEVICES FOUND---" & vbCrLf)
            End If

        End If
        slb1.Text = "SCAN I2C: " & geterrorstring(ret)
    End Sub

    Private Sub BtnSetSCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetSCL.Click
        Dim ret, freq As UInteger

        ' The box takes kHz and the library takes Hz: "400" becomes 400000.
        freq = Convert.ToInt32(EditSCL.Text) * 1000

        ret = setscl(freq, 1000)
        If (ret = RET_OK) Then
            ' Converts back for display: 400000 / 1000 rounds to "400 kHz".
            Lbfreq.Text = (Math.Round(freq / 1000)).ToString + " kHz"
        Else
            Lbfreq.Text = "--- Hz"
        End If

        slb1.Text = "SET SCL: " & geterrorstring(ret)
    End Sub

    Private Sub BtnGetSCL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnGetSCL.Click
        Dim ret, freq As UInteger

        ret = getscl(freq, 1000)
        If (ret = RET_OK) Then
            ' Uses the same kHz display as BtnSetSCL_Click, with the frequency the library
            ' reports.
            Lbfreq.Text = (Math.Round(freq / 1000)).ToString + " kHz"
        Else
            Lbfreq.Text = "--- kHz"
        End If

        slb1.Text = "GET SCL: " & geterrorstring(ret)
    End Sub

    Private Sub BtnSetIRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetIRQ.Click
        Dim ret As UInteger
        Dim ucIRQ As Byte

        ' The radio buttons map to IRQ mode 0, 1 or 2, with 2 chosen when neither of the first two
        ' is checked.
        If RBirq0.Checked Then
            ucIRQ = 0
        Else
            If RBirq1.Checked Then
                ucIRQ = 1
            Else
                ucIRQ = 2
            End If
        End If

        ' ucIRQ is ByRef; the Select below re-checks the radio button for the value held after the
        ' call, and any value outside 0 to 2 falls back to RBirq0.
        ret = resetirq(ucIRQ, 1000)
        If ret = RET_OK Then
            Select Case ucIRQ
                Case 0
                    RBirq0.Checked = True
                Case 1
                    RBirq1.Checked = True
                Case 2
                    RBirq2.Checked = True
                Case Else
                    RBirq0.Checked = True
            End Select
        End If
        slb1.Text = "ReSet IRQ: " & geterrorstring(ret)
    End Sub

    Private Sub BtnSetI2CSlvAdr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetI2CSlvAdr.Click
        Dim ret As UInteger
        Dim ucslvaddr As Byte

        ' Uses the same address encoding as BtnSetMode_Click: hex text with the general-call flag
        ' ORed into bit 0.
        ucslvaddr = CByte("&H" & EditI2CSlvAdr.Text)
        ucslvaddr = ucslvaddr Or Convert.ToByte(CBSetAddrGC.Checked)

        ret = seti2cslvaddr(ucslvaddr, 1000)
        If ret = RET_OK Then
            If Convert.ToBoolean(ucslvaddr And 1) Then
                lbi2cslvadr.Text = "0x" & Hex(ucslvaddr And 254) & " + GC"
            Else
                lbi2cslvadr.Text = "0x" & Hex(ucslvaddr And 254)
            End If
            ' Updates both address boxes and both general-call check boxes so the mode panel and
            ' the slave-address panel show the same address.
            EditI2CSlvAdr.Text = Hex(ucslvaddr And 254)
            EditConSlvAddr.Text = Hex(ucslvaddr And 254)
            CBGCSetMode.Checked = Convert.ToBoolean(ucslvaddr And 1)
            CBSetAddrGC.Checked = Convert.ToBoolean(ucslvaddr And 1)
        End If

        slb1.Text = "SET SLAVE ADDR: " & geterrorstring(ret)
    End Sub

    Private Sub BtnWriteSlvBuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnWriteSlvBuf.Click
        ' A 2049-byte buffer, filled by the same two-character hex parsing as BtnWrite_Click.
        Dim aData(2048) As Byte
        Dim lpint As Long
        Dim sdata, sevent As String
        Dim slen As UInteger
        Dim ucEvent As Byte
        Dim ret As UInteger

        ' The check box becomes event flag 0 or 1, which also picks the label printed after a
        ' successful write.
        ucEvent = Convert.ToByte(CBIntOut.Checked)
        sdata = EditSlvBuf.Text
        slen = Len(sdata) / 2
        sevent = ""
        Select Case ucEvent
            Case 0
                sevent = "WITHOUT EVENT"
            Case 1
                sevent = "WITH EVENT"
        End Select
        For lpint = 0 To slen - 1
            aData(lpint) = CByte("&H" & sdata.Substring(0, 2))
            sdata = sdata.Remove(0, 2)
        Next lpint
        ret = writei2cslavebuf(aData(0), slen, ucEvent, 1000)
        If ret = RET_OK Then
            RTBox.AppendText(slen.ToString + " BYTE(s) WRITTEN TO SLAVE_BUF" & vbCrLf)
            RTBox.AppendText(sevent & vbCrLf)
        End If
        slb1.Text = "WRITE I2C: " & geterrorstring(ret)
    End Sub

    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Dim ret As UInteger

        ' Only the status line reports the outcome; no other form fields change.
        ret = savesettings(1000)
        slb1.Text = "SAVE SETTINGS...: " & geterrorstring(ret)
    End Sub

    Private Sub btnResetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetSettings.Click
        Dim ret As UInteger

        ret = resetsettings(1000)
        slb1.Text = "RESET SETTINGS...: " & geterrorstring(ret)
    End Sub

    'MEMORY

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Memory writes take their address from edwraddr and reads take theirs from edrdaddr, both
        ' as bare hex; this handler writes a single byte, so address "10" and value "7F" send &H7F
        ' to address &H10.
        Dim ret, wAddr As UInteger
        Dim ucByte As Byte

        wAddr = CUInt("&H" & edwraddr.Text)
        ucByte = CByte("&H" & edwrbyte.Text)
        ret = memwr8bit(wAddr, ucByte, 1000)
        slb1.Text = "MEM WR BYTE: " & geterrorstring(ret)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ret, wAddr, wWord As UInteger

        wAddr = CUInt("&H" & edwraddr.Text)
        ' The word is parsed into a UInteger, matching the declared parameter type.
        wWord = CUInt("&H" & edwrword.Text)
        ret = memwr16bit(wAddr, wWord, 1000)
        slb1.Text = "MEM WR WORD: " & geterrorstring(ret)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ret, wAddr, wDWord As UInteger

        wAddr = CUInt("&H" & edwraddr.Text)
        wDWord = CUInt("&H" & edwrdword.Text)
        ret = memwr32bit(wAddr, wDWord, 1000)
        slb1.Text = "MEM WR DWORD: " & geterrorstring(ret)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ret, wAddr, wLen As UInteger
        Dim elem As Long
        Dim sdata As String
        Dim aData(1024) As Byte

        wAddr = CUInt("&H" & edwraddr.Text)
        sdata = edwrblock.Text
        ' Uses the same two-character hex parsing as BtnWrite_Click; wLen is the resulting byte
        ' count, and the first array element is passed as the buffer start.
        wLen = Len(sdata) / 2
        For elem = 0 To (wLen - 1)
            aData(elem) = CByte("&H" & sdata.Substring(0, 2))
            sdata = sdata.Remove(0, 2)
        Next elem
        ret = memwrblock(wAddr, aData(0), wLen, 1000)
        slb1.Text = "MEM WR BLOCK: " & geterrorstring(ret)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ret, wAddr As UInteger
        Dim ucByte As Byte

        wAddr = CUInt("&H" & edrdaddr.Text)
        ret = memrd8bit(wAddr, ucByte, 1000)
        If ret = RET_OK Then
            ' Reads are printed in hex without leading zeros, e.g. "READ BYTE: 0x7".
            RTBox.AppendText("READ BYTE: 0x" & Hex(ucByte) & vbCrLf)
        End If
        slb1.Text = "MEM RD BYTE: " & geterrorstring(ret)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim ret, wAddr As UInteger
        Dim wWord As UInt16

        wAddr = CUInt("&H" & edrdaddr.Text)
        ret = memrd16bit(wAddr, wWord, 1000)
        If ret = RET_OK Then
            RTBox.AppendText("READ WORD: 0x" & Hex(wWord) & vbCrLf)
        End If
        slb1.Text = "MEM RD WORD: " & geterrorstring(ret)

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim ret, wAddr, dwWord As UInteger

        wAddr = CUInt("&H" & edrdaddr.Text)
        ret = memrd32bit(wAddr, dwWord, 1000)
        If ret = RET_OK Then
            RTBox.AppendText("READ DWORD: 0x" & Hex(dwWord) & vbCrLf)
        End If
        slb1.Text = "MEM RD DWORD: " & geterrorstring(ret)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ret, wAddr, wLen As UInteger
        Dim lpint As Long
        Dim aData(1024) As Byte
        Dim sdata As String

        wAddr = CUInt("&H" & edrdaddr.Text)
        ' wLen is the requested count from nud1; memrdblock takes it ByRef, and the value after
        ' the call is what gets printed.
        wLen = Convert.ToUInt32(nud1.Value())
        ret = memrdblock(wAddr, aData(0), wLen, 1000)
        If ret = RET_OK Then
            RTBox.AppendText(wLen.ToString + " Byte(s) read: ")
            If wLen > 0 Then
                sdata = ""
                For lpint = 0 To wLen - 1
                    ' Bytes are joined without spaces, e.g. "[1][A2]".
                    sdata = sdata + "[" & Hex(aData(lpint)) & "]"
                Next lpint
                RTBox.AppendText(sdata & vbCrLf)
            End If
        End If
        slb1.Text = "MEM RD BLOCK: " & geterrorstring(ret)
    End Sub
End Class
