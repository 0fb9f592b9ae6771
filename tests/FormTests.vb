<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives fmMain as a user would: the form is shown, its boxes filled, its buttons clicked, and
''' the memo and status bar read. The converter is the stand-in in stubs/.
''' </summary>
Public Class FormTests
    Implements IDisposable

    ''' <summary>
    ''' The path carries the process id, so each test run gets its own file. The shared constructor
    ''' empties it once, and Send only appends, so event lines pile up across the tests of a run.
    ''' Parallel tests are switched off at assembly level, so only one test at a time touches the
    ''' file.
    ''' </summary>
    Private Shared ReadOnly Events As String = Path.Combine(Path.GetTempPath(), "usbiicms-events-" & Process.GetCurrentProcess().Id)
    Private ReadOnly form As fmMain

    ''' <summary>
    ''' Runs once, before the first FormTests instance is built. It creates or empties the events
    ''' file and publishes its path, so both exist before any form is created.
    ''' </summary>
    Shared Sub New()
        File.WriteAllText(Events, "")
        Environment.SetEnvironmentVariable("USBIICMS_EVENTS", Events)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh form. The variables are
    ''' set before fmMain is constructed, and the tests rely on these values: Enum lists two
    ''' converters, and Scan finds slaves 40 and A0.
    ''' </summary>
    Public Sub New()
        Environment.SetEnvironmentVariable("USBIICMS_DEVICES", "2")
        Environment.SetEnvironmentVariable("USBIICMS_SLAVES", "40, A0")
        form = New fmMain()
        ' Show raises Load, and DoEvents pumps the queued messages. Without this, the status text
        ' checked by the first test might not be set yet.
        form.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' xUnit calls this after each test, so every test's form is closed before the next one is
    ''' made.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Selects the tab first, TabPage1 unless another is given. A button on a hidden tab page
    ''' cannot be selected, and PerformClick does nothing in that case. DoEvents then lets the
    ''' handler's effects reach the controls.
    ''' </summary>
    Private Sub Click(ByVal button As Button, Optional ByVal tab As TabPage = Nothing)
        form.TabControl1.SelectedTab = If(tab, form.TabPage1)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads slb1, the status bar panel where each handler reports its result.
    ''' </summary>
    Private Function Status() As String
        Return form.slb1.Text
    End Function

    ''' <summary>Outside events reach the stand-in through the file that USBIICMS_EVENTS names.</summary>
    Private Sub Send(ByVal ParamArray lines() As String)
        ' Lines are joined with LF and a final LF is added, so each call appends whole lines. For
        ' example, Send("irq 1", "irq 0") appends "irq 1\nirq 0\n".
        File.AppendAllText(Events, String.Join(vbLf, lines) & vbLf)
    End Sub

    Private Function MemoShows(ByVal text As String) As Boolean
        ' Polls for up to 10 seconds, pumping messages every 10 ms so the form can handle incoming
        ' events. On timeout it returns False rather than throwing, so the caller's Assert.True
        ' reports the failure.
        Dim limit = DateTime.Now.AddSeconds(10)
        Do Until form.RTBox.Text.Contains(text) OrElse DateTime.Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return form.RTBox.Text.Contains(text)
    End Function

    Private Sub BecomeSlaveAt50()
        ' Enum must run first so a converter is open before the mode is set. General call is left
        ' off, which the tests for other addresses rely on.
        Click(form.BtnEnum)
        form.RBSlave.Checked = True
        form.EditConSlvAddr.Text = "50"
        form.CBGCSetMode.Checked = False
        Click(form.BtnSetMode)
    End Sub

    Private Sub SetIrq(ByVal mode As RadioButton)
        ' Click only selects tabs of TabControl1, so the IRQ page of TabControl2 has to be chosen
        ' here.
        form.TabControl2.SelectedIndex = 0
        mode.Checked = True
        Click(form.BtnSetIRQ)
    End Sub

    <Fact>
    Public Sub StartLoadsThroughTheStandIn()
        Assert.Equal("USB I2C Converter MS - DLL DEMO", form.Text)
        Assert.Equal("INIT USB IIC OK", Status())
    End Sub

    <Fact>
    Public Sub EnumListsAndOpensTheFirstAndPickingNamesTheOneOpened()
        Click(form.BtnEnum)
        Assert.Equal(2, form.CBDevices.Items.Count)
        ' The first status names the full device string. After index 1 is picked, only its serial
        ' SN000002 is shown.
        Assert.Equal("DEVICE >>USB-I2C converter stand-in SN000001<< OPENNED", Status())
        form.CBDevices.SelectedIndex = 1
        Assert.Equal("DEVICE >>SN000002<< OPENNED", Status())
    End Sub

    <Fact>
    Public Sub WriteThenReadGivesTheBytesBack()
        Click(form.BtnEnum)
        form.EditSlvAddr.Text = "40"
        form.EditWrite.Text = "0A0B0C"
        Click(form.BtnWrite)
        form.EditRCnt.Value = 5
        Click(form.BtnRead)
        ' Three bytes were written but five were asked for, and three come back. The memo writes
        ' bytes in hex without leading zeros: 0A becomes [A].
        Assert.Contains("3 BYTE(s) READ: [A] [B] [C]", form.RTBox.Text)
        Assert.Equal("READ I2C: OK", Status())
        form.EditWrite.Text = ""
        Click(form.BtnWrite)
        ' RTBox.Lines is an array, so this checks for a whole line equal to the text, not a
        ' substring.
        Assert.Contains("0 BYTE(s) WRITTEN", form.RTBox.Lines)
    End Sub

    <Fact>
    Public Sub ChkSlvAndScanFindTheSlavesPresent()
        Click(form.BtnEnum)
        form.EditSlvAddr.Text = "0A0"
        Click(form.BtnChkSlv)
        Assert.Equal("OK", form.LbChkSlv.Text)
        ' The handler rewrites "0A0" in the box as "A0".
        Assert.Equal("A0", form.EditSlvAddr.Text)
        Click(form.BtnScan)
        Assert.Contains("2 DEVICES(s) FOUND: [40] [A0]", form.RTBox.Text)
    End Sub

    <Fact>
    Public Sub SetModeThenReadModeHandsTheModeAndAddressBack()
        Click(form.BtnEnum)
        form.RBSlave.Checked = True
        form.EditConSlvAddr.Text = "FE"
        form.CBGCSetMode.Checked = True
        Click(form.BtnSetMode)
        form.RBReadMode.Checked = True
        form.EditConSlvAddr.Text = "10"
        form.CBGCSetMode.Checked = False
        Click(form.BtnSetMode)
        ' Read mode returns the mode and address set before: FE with general call, not the 10
        ' typed afterwards. The form then switches back to the slave button and the second page.
        Assert.Equal("0xFE + GC", form.lbi2cslvadr.Text)
        Assert.True(form.RBSlave.Checked)
        Assert.Equal(1, form.TabControl2.SelectedIndex)
        form.EditI2CSlvAdr.Text = "52"
        Click(form.BtnSetI2CSlvAdr)
        Assert.Equal("0x52 + GC", form.lbi2cslvadr.Text)
        Assert.Equal("52", form.EditConSlvAddr.Text)
    End Sub

    <Fact>
    Public Sub GetSclShowsTheFrequencyMadeAndResetBringsBackTheSavedOne()
        Click(form.BtnEnum)
        form.EditSCL.Text = "400"
        Click(form.BtnSetSCL)
        Click(form.btnSaveSettings)
        form.EditSCL.Text = "100"
        Click(form.BtnSetSCL)
        Click(form.btnResetSettings)
        Click(form.BtnGetSCL)
        ' Reset restores the saved 400 setting over the later 100. Get reports 399 kHz, the
        ' frequency actually made rather than the one asked for.
        Assert.Equal("399 kHz", form.Lbfreq.Text)
        Assert.Equal("GET SCL: OK", Status())
    End Sub

    <Fact>
    Public Sub WriteSlaveBufferTellsTheEventFlag()
        Click(form.BtnEnum)
        form.TabControl2.SelectedIndex = 1
        form.CBIntOut.Checked = True
        ' EditSlvBuf is not filled before this click, so the count of 10 comes from the box's
        ' starting content.
        Click(form.BtnWriteSlvBuf)
        Assert.Contains("10 BYTE(s) WRITTEN TO SLAVE_BUF", form.RTBox.Text)
        Assert.Contains("WITH EVENT", form.RTBox.Text)
        form.EditSlvBuf.Text = ""
        Click(form.BtnWriteSlvBuf)
        Assert.Contains("0 BYTE(s) WRITTEN TO SLAVE_BUF", form.RTBox.Lines)
    End Sub

    <Fact>
    Public Sub MemoryReadsBackWhatWasWrittenLittleEndian()
        Click(form.BtnEnum)
        form.edwraddr.Text = "0100"
        form.edwrdword.Text = "12345678"
        Click(form.Button3, form.TabPage2)
        form.edwraddr.Text = "0102"
        form.edwrword.Text = "BBCC"
        Click(form.Button2, form.TabPage2)
        form.edwraddr.Text = "0101"
        form.edwrbyte.Text = "AA"
        Click(form.Button1, form.TabPage2)
        form.edrdaddr.Text = "0100"
        Click(form.Button7, form.TabPage2)
        Click(form.Button8, form.TabPage2)
        Click(form.Button5, form.TabPage2)
        ' Worked example: the dword puts 78 56 34 12 at 0100–0103, the word puts CC BB at
        ' 0102–0103, and the byte puts AA at 0101. That leaves 78 AA CC BB, read as dword
        ' 0xBBCCAA78, word 0xAA78 and byte 0x78.
        Assert.Contains("READ DWORD: 0xBBCCAA78", form.RTBox.Text)
        Assert.Contains("READ WORD: 0xAA78", form.RTBox.Text)
        Assert.Contains("READ BYTE: 0x78", form.RTBox.Text)
        form.edwraddr.Text = "0200"
        form.edwrblock.Text = "00010203"
        Click(form.Button4, form.TabPage2)
        form.edrdaddr.Text = "0200"
        form.nud1.Value = 4
        Click(form.Button6, form.TabPage2)
        ' Block reads use their own wording, "Byte(s) read", and list bytes with no spaces between
        ' them.
        Assert.Contains("4 Byte(s) read: [0][1][2][3]", form.RTBox.Text)
    End Sub

    <Fact>
    Public Sub CallsBeforeAConverterIsOpenAreRefused()
        Click(form.BtnWrite)
        Assert.Equal("WRITE I2C: NO DEVICE OPEN", Status())
        Click(form.Button5, form.TabPage2)
        Assert.Equal("MEM RD BYTE: NO DEVICE OPEN", Status())
        Assert.Equal("", form.RTBox.Text)
    End Sub

    <Fact>
    Public Sub EnumWithNoneAttachedListsNothing()
        ' Changed after the form was built, yet Enum sees it. The next test's constructor sets it
        ' back to 2.
        Environment.SetEnvironmentVariable("USBIICMS_DEVICES", "0")
        Click(form.BtnEnum)
        Assert.Equal("NO DEVICES ATTACHED", Status())
        Assert.Equal(0, form.CBDevices.Items.Count)
    End Sub

    <Fact>
    Public Sub AnAbsentSlaveAnswersNack()
        Click(form.BtnEnum)
        form.EditSlvAddr.Text = "42"
        Click(form.BtnWrite)
        Assert.Equal("WRITE I2C: SLAVE NACK", Status())
        Click(form.BtnRead)
        Assert.Equal("READ I2C: SLAVE NACK", Status())
        Click(form.BtnChkSlv)
        Assert.Equal("BAD", form.LbChkSlv.Text)
        Assert.Equal("", form.RTBox.Text)
    End Sub

    <Fact>
    Public Sub AFrequencyTheConverterCannotMakeIsRefused()
        Click(form.BtnEnum)
        form.EditSCL.Text = "5000"
        Click(form.BtnSetSCL)
        Assert.Equal("--- Hz", form.Lbfreq.Text)
        Assert.Equal("SET SCL: INVALID PARAMETER", Status())
    End Sub

    <Fact>
    Public Sub MemoryPastTheEndIsRefused()
        Click(form.BtnEnum)
        form.edrdaddr.Text = "0FFE"
        Click(form.Button7, form.TabPage2)
        ' Both accesses run past 0x0FFF: a dword at 0FFE ends at 0x1001, and five bytes at 0FFC
        ' end at 0x1000.
        Assert.Equal("MEM RD DWORD: ADDRESS OUT OF RANGE", Status())
        form.edwraddr.Text = "0FFC"
        form.edwrblock.Text = "0001020304"
        Click(form.Button4, form.TabPage2)
        Assert.Equal("MEM WR BLOCK: ADDRESS OUT OF RANGE", Status())
    End Sub

    <Fact>
    Public Sub AnOutsideMasterWritingToTheSlaveShowsTheBytes()
        BecomeSlaveAt50()
        ' Each event line gives a verb, a hex slave address and the data bytes as a hex string.
        Send("write 50 0A01FF")
        Assert.True(MemoShows("[0xA] [0x1] [0xFF] "))
        Send("write 50", "write 50 07")
        Assert.True(MemoShows("[0x7]"))
        ' The data-less "write 50" still adds a line, which shows up as the blank second line.
        ' Each byte in the memo is followed by a space.
        Assert.Equal({"[0xA] [0x1] [0xFF] ", "", "[0x7] "}, form.RTBox.Lines.Take(3))
    End Sub

    <Fact>
    Public Sub TheChosenEdgeShowsOneInterrupt()
        BecomeSlaveAt50()
        SetIrq(form.RBirq1)
        Send("irq 1", "irq 0", "write 50 5A")
        Assert.True(MemoShows("[0x5A]"))
        ' Split yields one more piece than there are matches, so this counts INTERRUPT exactly
        ' once: only one of the two edges is reported.
        Assert.Equal(1, Split(form.RTBox.Text, "INTERRUPT").Length - 1)
    End Sub

    <Fact>
    Public Sub OtherEdgeDisabledIrqAndOtherAddressesShowNothing()
        BecomeSlaveAt50()
        SetIrq(form.RBirq1)
        ' Address 00 is the I2C general call, which BecomeSlaveAt50 turned off. The write to 50 is
        ' sent last, so the wait for it gives the lines before it time to appear before the
        ' negative checks.
        Send("irq 1", "write 52 03", "write 00 04", "write 50 05")
        Assert.True(MemoShows("[0x5]"))
        SetIrq(form.RBirq0)
        Send("irq 0", "write 50 06")
        Assert.True(MemoShows("[0x6]"))
        Assert.DoesNotContain("INTERRUPT", form.RTBox.Text)
        Assert.DoesNotContain("[0x3]", form.RTBox.Text)
        Assert.DoesNotContain("[0x4]", form.RTBox.Text)
    End Sub
End Class
