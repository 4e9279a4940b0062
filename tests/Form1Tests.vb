''' <summary>
''' Drives Form1 as its user does, with PerformClick, on a bus of the GPIB stand-in that each test
''' sets through GPIB_DEVICES.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' The form under test; each test sets it, Answering skips it when counting boxes, and Dispose
    ''' closes it.
    ''' </summary>
    Private form As Form1
    ''' <summary>
    ''' Form1 separates the lines of txtResults with vbCrLf, as the FindLstn text in the first test
    ''' shows.
    ''' </summary>
    Private ReadOnly NL As String = vbCrLf

    ' Shows the window on the bus given and presses Initialize. The stand-in reads GPIB_DEVICES
    ' anew after the empty bus, so the instruments start cleared.
    Private Function Initialized(ByVal bus As String) As Form1
        ' Switching to an empty setting and making one bus call lets GPIB32Funcs read it and clear
        ' its Bus. The real setting then differs from what it last read, so the next call builds
        ' new instruments. Without this, a test on "4" that follows another on "4" would inherit
        ' an instrument whose Esr is 32 or whose reply still waits.
        Environment.SetEnvironmentVariable("GPIB_DEVICES", "")
        GPIB32Funcs.ibln(0, 0, 0, 0)
        Environment.SetEnvironmentVariable("GPIB_DEVICES", bus)
        form = New Form1
        form.Show()
        form.cmdInitialize.PerformClick()
        Return form
    End Function

    Private Sub Send(ByVal command As String)
        ' Sends the way the user does: the text goes in the command box and the Send button is
        ' clicked.
        form.combCmd.Text = command
        form.cmdSend.PerformClick()
    End Sub

    ' Runs action and closes, from a timer on this thread, each message box that it shows.
    Private Function Answering(ByVal action As Action) As Integer
        Dim shown As Integer = 0
        ' A Windows Forms timer ticks only while this thread pumps messages, which a modal box
        ' does while action waits on it; the tick then closes that box and counts it.
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If open IsNot form Then
                                            shown += 1
                                            open.Close()
                                            ' Closing a form changes Application.OpenForms, so the
                                            ' loop stops after one close; a second box is caught
                                            ' on a later tick.
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        action()
        ' Stopped once action returns, so no later tick closes a window that belongs to the next
        ' step.
        closer.Stop()
        Return shown
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A FileOpenFlg of 1 marks an open data file; closing sw keeps what was written and frees
        ' the file, so the next test can delete it.
        If form.FileOpenFlg = 1 Then form.sw.Close()
        ' Disabled first, so no recording tick runs against a closed form.
        form.Timer1.Enabled = False
        form.Close()
    End Sub

    <Fact>
    Public Sub Initialize_FindsTheDevicesAndEnablesTheButtons()
        ' 512 is primary 5, secondary 12, which GPIB32Funcs packs as (12+96)*256+5 = 27653.
        Environment.SetEnvironmentVariable("GPIB_DEVICES", "4 512")
        form = New Form1
        form.Show()
        Assert.Equal("4", form.txtAddr.Text)
        Assert.False(form.cmdSend.Enabled Or form.cmdSet.Enabled)
        form.cmdInitialize.PerformClick()
        ' Two listeners are found: 4 at its primary address, and 27653 at secondary 12, found
        ' because nothing answers at primary 5; it is shown again as 512. With more than one
        ' device, the form keeps the first and asks for a choice.
        Assert.Equal("FindLstn: Found 2 devices at addresses =  4  512 " & NL &
                     "Multiple devices found! Enter correct device address and press SET button.", form.txtResults.Text)
        Assert.True(form.cmdSend.Enabled And form.cmdRead.Enabled And form.cmdSet.Enabled And form.cmdOpenFile.Enabled)
        ' Write Data stays off until a file is open.
        Assert.False(form.cmdWrtData.Enabled)
        Assert.Equal(4, Module3.addr)
    End Sub

    ''' <summary>
    ''' For "3 1005 1007", 1005 and 1007 both sit under primary 10, with secondaries 5 and 7, found
    ''' because nothing answers at 10 itself; the first found, 3, becomes addr. An empty bus leaves
    ''' addr 0, and the box shows it with a leading space.
    ''' </summary>
    <Theory>
    <InlineData("", "FindLstn: No devices found", " 0", 0)>
    <InlineData("7", "FindLstn: Found 1 device at address =  7 ", " 7", 7)>
    <InlineData("512", "FindLstn: Found 1 device at address =  512 ", " 512", 108 * 256 + 5)>
    <InlineData("3 1005 1007", "FindLstn: Found 3 devices at addresses =  3  1005  1007 ", " 3", 3)>
    Public Sub FindLstn_ListsTheListenersAndTakesTheFirst(ByVal bus As String, ByVal results As String, ByVal box As String, ByVal address As Short)
        Initialized(bus).cmdFindLstn.PerformClick()
        Assert.StartsWith(results, form.txtResults.Text)
        Assert.Equal(box, form.txtAddr.Text)
        Assert.Equal(address, Module3.addr)
    End Sub

    ''' <summary>
    ''' An entry of 100 or more is primary*100 + secondary, so 1005 packs to (5+96)*256+10. An
    ''' address without a listener is still kept (7), while 0, the controller's own address from
    ''' ibask, and out-of-range entries leave addr at the 4 that Initialize took. 540 lies inside
    ''' 100 to 3030 yet fails, because its secondary 40 is above 30.
    ''' </summary>
    <Theory>
    <InlineData("512", "Device Address =>  512", 108 * 256 + 5)>
    <InlineData("1005", "Device Address =>  1005", 101 * 256 + 10)>
    <InlineData("7", "Device not present at address  7.  Check device address and retry", 7)>
    <InlineData("0", "New Device address same as Controller's address,  please reenter", 4)>
    <InlineData("31", "Device Address outside of 0 to 30 or 100 to 3030 range, please reenter", 4)>
    <InlineData("40000", "Device Address outside of 0 to 30 or 100 to 3030 range, please reenter", 4)>
    <InlineData("540", "Device Address outside of 0 to 30 or 100 to 3030 range, please reenter", 4)>
    Public Sub Set_PacksTheAddressAndAsksForAListener(ByVal entry As String, ByVal results As String, ByVal address As Short)
        Initialized("4 512 1005")
        form.txtAddr.Text = entry
        form.cmdSet.PerformClick()
        Assert.Equal(results, form.txtResults.Text)
        Assert.Equal(address, Module3.addr)
    End Sub

    <Fact>
    Public Sub Set_ThenSendReachesThatDevice()
        ' Set after Initialize redirects Send, so the reply names 512, not 4.
        Initialized("4 512")
        form.txtAddr.Text = "512"
        form.cmdSet.PerformClick()
        Send("*idn?")
        Assert.Equal("GPIB32Funcs stand-in,device at 512", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub FailedBusCall_ShowsTheBranchStatusAndError()
        ' Setting 7, where nothing listens, makes Send fail with ENOL: ibsta is EERR Or CMPL,
        ' &H8000 + &H100 = &H8100, and iberr is 2, formatted by gpiberr.
        Initialized("4")
        form.txtAddr.Text = "7"
        form.cmdSet.PerformClick()
        Send("*idn?")
        Assert.True(form.txtError.Visible)
        Assert.Equal("Send error  ibsta = &H8100  iberr = 2", form.txtError.Text)
    End Sub

    <Fact>
    Public Sub SendIFC_ClearsTheInterface()
        ' SendIFC always completes in GPIB32Funcs, so only the message is checked.
        Initialized("4").cmdIFC.PerformClick()
        Assert.Equal("Interface Clear sent", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub DeviceClear_DropsTheWaitingReply()
        ' With Auto Query off, the *idn? reply waits unread; Device Clear drops it, so Read then
        ' finds no talker and fails.
        Initialized("4").ckAuto.Checked = False
        Send("*idn?")
        form.cmdDevClr.PerformClick()
        Assert.Equal("Selected Device Clear sent to device 4", form.txtResults.Text)
        form.cmdRead.PerformClick()
        Assert.True(form.txtError.Visible)
    End Sub

    <Fact>
    Public Sub SerialPoll_ShowsTheStatusByte()
        Initialized("4").ckAuto.Checked = False
        ' The unread reply sets MAV, so the status byte is 16.
        Send("*idn?")
        form.cmdSpoll.PerformClick()
        Assert.Equal("Serial poll response for device 4 =  16", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub Trigger_IsSent()
        Initialized("4").cmdTrig.PerformClick()
        Assert.Equal("Device Trigger (GET) sent to device 4", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub SendRST_IsAccepted()
        ' *RST leaves Esr as it was, which on a fresh instrument is 0.
        Initialized("4").cmdRST.PerformClick()
        Assert.Equal("*RST sent to device 4", form.txtResults.Text)
        Send("*esr?")
        Assert.Equal("0", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub SendCLS_ClearsTheEventStatus()
        Initialized("4")
        ' An unknown query sets bit 32 of Esr, and the automatic read finds no reply, so it fails
        ' with EABO: ibsta is &H8000 + &H4000 + &H100 = &HC100, and iberr is 6. Without *CLS, the
        ' next *esr? would read 32.
        Send("foo?")
        Assert.Equal("Receive Error  ibsta = &HC100  iberr = 6", form.txtError.Text)
        form.cmdCLS.PerformClick()
        Assert.Equal("*CLS sent to device 4", form.txtResults.Text)
        Send("*esr?")
        Assert.Equal("0", form.txtResults.Text)
    End Sub

    <Theory>
    <InlineData(True, "*esr?", "0")>
    <InlineData(True, "*rst", "Send String => *rst")>
    <InlineData(False, "*idn?", "Send String => *idn?")>
    Public Sub Send_ReadsTheReplyOnlyForAQueryUnderAutoQuery(ByVal auto As Boolean, ByVal command As String, ByVal results As String)
        ' A reply is read only when Auto Query is on and the command is a query; otherwise the box
        ' echoes the sent text.
        Initialized("4").ckAuto.Checked = auto
        Send(command)
        Assert.Equal(results, form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub EnterInTheCommandBox_Sends()
        Initialized("4").combCmd.Text = "*idn?"
        ' OnKeyPress is protected, so reflection raises KeyPress on the command box with character
        ' 13, the Enter key.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(form.combCmd, {New KeyPressEventArgs(ChrW(13))})
        Assert.Equal("GPIB32Funcs stand-in,device at 4", form.txtResults.Text)
    End Sub

    <Fact>
    Public Sub Read_TakesTheReplyOnceThenTimesOut()
        Initialized("4").ckAuto.Checked = False
        Send("*idn?")
        form.cmdRead.PerformClick()
        Assert.Equal("GPIB32Funcs stand-in,device at 4", form.txtResults.Text)
        Assert.False(form.txtError.Visible)
        ' Receive hands the reply over and empties it, so a second Read times out with EABO.
        form.cmdRead.PerformClick()
        Assert.Equal("Receive Error  ibsta = &HC100  iberr = 6", form.txtError.Text)
        Assert.True(form.txtError.Visible)
    End Sub

    ' Open File puts ..\ before the name, so the file lands in the parent of the working folder.
    Private Function DataFile(ByVal name As String) As String
        ' A fixed folder under the temp path. The current directory is set to it, so that ..\name
        ' resolves to its parent, where the file is deleted first so that only this test's lines
        ' are counted.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "VBFileDemo.Tests", "work")
        Directory.CreateDirectory(folder)
        Directory.SetCurrentDirectory(folder)
        Dim file As String = Path.Combine(Path.GetDirectoryName(folder), name)
        IO.File.Delete(file)
        form.txtFileName.Text = name
        Return file
    End Function

    <Fact>
    Public Sub OpenWriteClose_AppendTheLastReply()
        Initialized("4")
        Dim file As String = DataFile("data.txt")
        For Each command As String In {"*idn?", "*esr?"}
            ' Each Open File shows one message box. Reopening appends, so both replies stay, one
            ' line each.
            Assert.Equal(1, Answering(Sub() form.cmdOpenFile.PerformClick()))
            Assert.True(form.cmdWrtData.Enabled And form.cmdCloseFile.Enabled And Not form.cmdOpenFile.Enabled)
            Send(command)
            form.cmdWrtData.PerformClick()
            form.cmdCloseFile.PerformClick()
            Assert.True(form.cmdOpenFile.Enabled And Not form.cmdWrtData.Enabled)
        Next
        Assert.Equal({"GPIB32Funcs stand-in,device at 4", "0"}, IO.File.ReadAllLines(file))
        ' Closing the window instead of Close File keeps what was written.
        Answering(Sub() form.cmdOpenFile.PerformClick())
        Send("*idn?")
        form.cmdWrtData.PerformClick()
        form.Close()
        Assert.Equal(3, IO.File.ReadAllLines(file).Length)
    End Sub

    <Fact>
    Public Sub OpenFile_WithoutTxtStops()
        Initialized("4")
        DataFile("data.dat")
        ' A name not ending in .txt gets one box and opens nothing, so FileOpenFlg stays 0.
        Assert.Equal(1, Answering(Sub() form.cmdOpenFile.PerformClick()))
        Assert.False(form.cmdWrtData.Enabled)
        Assert.Equal(0, form.FileOpenFlg)
    End Sub

    <Fact>
    Public Sub Recording_WritesAReplyOnEachTickUntilStopped()
        Initialized("4")
        Dim file As String = DataFile("record.txt")
        Answering(Sub() form.cmdOpenFile.PerformClick())
        form.combCmd.Text = "*idn?"
        form.ckSendCmd.Checked = True
        ' 100 ms is the shortest delay that Start Record accepts; with Send Command checked, each
        ' tick sends *idn? and writes the reply.
        form.txtTimeDelay.Text = "100"
        form.cmdStartRecord.PerformClick()
        Dim deadline As Date = Now.AddSeconds(20)
        ' DoEvents lets Timer1 tick on this thread; the deadline ends the wait if the count never
        ' reaches 3.
        Do While form.txtRecordCnt.Text <> " 3" And Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        form.cmdStopRecord.PerformClick()
        Assert.True(form.cmdStartRecord.Enabled And Not form.cmdStopRecord.Enabled)
        Assert.Equal(" 3", form.txtRecordCnt.Text)
        ' Close File during recording stops it, so the next tick writes to no closed file.
        form.cmdStartRecord.PerformClick()
        form.cmdCloseFile.PerformClick()
        Assert.True(form.cmdStartRecord.Enabled And Not form.cmdStopRecord.Enabled)
        ' Calling the tick handler directly acts as a tick after Close File; the file must still
        ' hold only the three lines.
        form.Timer1_Tick(form.Timer1, EventArgs.Empty)
        Assert.Equal(Enumerable.Repeat("GPIB32Funcs stand-in,device at 4", 3), IO.File.ReadAllLines(file))
    End Sub

    <Theory>
    <InlineData("99", True)>
    <InlineData("100", False)>
    Public Sub StartRecording_UnderAHundredMillisecondsOrWithoutAFileStops(ByVal delay As String, ByVal fileOpen As Boolean)
        ' A delay of 99 is refused even though a file is open; 100 is refused because no file is
        ' open. Each case shows one box and leaves the timer and Stop Record off.
        Initialized("4").txtTimeDelay.Text = delay
        If fileOpen Then
            DataFile("start.txt")
            Answering(Sub() form.cmdOpenFile.PerformClick())
        End If
        Assert.Equal(1, Answering(Sub() form.cmdStartRecord.PerformClick()))
        Assert.False(form.Timer1.Enabled Or form.cmdStopRecord.Enabled)
    End Sub
End Class
