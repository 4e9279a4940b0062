Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
''' <summary>
''' Talks to one GPIB device at a time. Module3.addr holds the packed address used by every bus
''' call, and Device holds the number shown to the user.
''' </summary>
Friend Class Form1
    Inherits System.Windows.Forms.Form

    '
    '    This program demonstrates the GPIB communication
    '
    '       Command buttons allow some of the common 488.2 commands to be sent
    '       The address of the device being addressed is set in the Device Address Box
    '       Only one device can be communicated with at a time.
    '

    Dim SPACE80S As String
    Public Bd As Short
    Public NL As String
    Public Ctlraddr As Short
    Public Device As Short
    Public Er As Short '               ' To hold the returned error value from gpib32.dll
    Public vtmo As Short '               ' GPIB timeout word value  (Decimal codes)
    Dim resplist(64) As Short
    Dim addrlist(32) As Short
    Public founddev As Short
    Dim Devlist(32) As Short
    Public FoundFlg As Short
    Public FoundNum As Short
    Const winPictureBox As Integer = 2016002
    Const winCommandButton As Integer = 2007557
    Public FILE_NAME As String
    Public sw As StreamWriter
    ''' <summary>
    ''' Gates Timer1_Tick: 1 while recording, 0 when stopped.
    ''' </summary>
    Public RecordFlg As Short
    Private RecordCnt As Integer
    Public Instring As String 'Holds the returned device response
    Dim Revdate As String = "09-26-2009"
    ''' <summary>
    ''' 1 while sw is open, 0 otherwise; cmdExit_Click relies on it.
    ''' </summary>
    Public FileOpenFlg As Integer
    '-------------------------------------------------------------------------
    Private Sub cmdCLS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCLS.Click


        ' send command

        Dim Sendstring As String
        Sendstring = "*CLS"
        Dim Receivestring As String


        Receivestring = SPACE80S
        Dim Senddata As Short
        txtResults.Text = ""
        combCmd.Text = ""

        Senddata = 1  ' send delimiter string with instruction
        GPIB32Funcs.Send(Bd, Module3.addr, Sendstring, Senddata)
        ' ibsta is tested against the EERR bit; any other status bits do not count as failure.
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("Send error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False

            ' Str puts a leading space before a positive number, which separates it from the word
            ' "device".
            txtResults.Text = "*CLS sent to device" & Str(Device)

        End If
    End Sub

    Private Sub cmdDevClr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDevClr.Click
        ' send command
        combCmd.Text = ""
        GPIB32Funcs.DevClear(Bd, Module3.addr)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("DevCLr Error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            txtResults.Text = "Selected Device Clear sent to device" & Str(Device)
        End If
    End Sub


    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' sw exists only after Open File, so it is closed only while FileOpenFlg is 1. End then
        ' stops the program without further form events.
        If FileOpenFlg = 1 Then sw.Close()
        End
    End Sub

    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the window, like Exit, closes the data file, so that its buffered lines are written.
        If FileOpenFlg = 1 Then sw.Close()
    End Sub
    Private Sub cmdFindLstn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFindLstn.Click
        Dim matchstring As String
        Dim Numfound As Integer
        Dim Devfnd As Short
        Dim Devadd As Short
        Dim Devnum As Short

        Dim padlist As Short

        txtError.Visible = False
        combCmd.Text = ""
        Dim devfound As Short
        Dim myarray(64) As Integer
        Dim Ary As Object
        Dim h, i, el, l As Short

        matchstring = ""
        padlist = 32
        Devfnd = 0
        txtResults.Text = "FindLstn: Wait while looking for devices"
        txtResults.Refresh()
        i = 0
        ' Skipping the controller's own address leaves 30 entries in slots 0 to 29, so slot 30 is
        ' free for the terminator.
        For l = 0 To 30 '          ' Create the input board address array.
            If Ctlraddr <> l Then
                addrlist(i) = l
                i = i + 1
            End If
        Next l
        addrlist(30) = -1 '     ' Terminate the list with NOADDR.
        GPIB32Funcs.FindLstn(Bd, addrlist, Devlist, padlist)
        If GPIB32Funcs.ibsta And EERR Then
            If GPIB32Funcs.iberr = ETAB Or GPIB32Funcs.iberr = EBUS Then
                '               ' Just a warning to the user: more listeners than the list holds, or none on the bus.
            Else
                gpiberr("FindLstn error")
                txtError.Text = RetMsg
                txtError.Visible = True
                GoTo showaddr
            End If
        End If
        matchstring = ""
        For el = 0 To GPIB32Funcs.ibcnt - 1
            ' 24576 is 96*256, so larger entries carry a secondary address in the upper byte. An
            ' entry of exactly 24576 is shown unpacked.
            If Devlist(el) > 24576 Then
                Devnum = Int(Devlist(el) / 256)
                Devadd = Devlist(el) - (Devnum * 256)
                ' This reverses the packing done in cmdSet_Click. For 27653: Devnum 108, Devadd 5,
                ' devfound = 5*100 + (108-96) = 512.
                devfound = (Devadd * 100) + (Devnum - 96)
                matchstring = matchstring & Str(devfound) & " "
                If el = 0 Then
                    founddev = devfound
                    Devfnd = Devlist(el)
                    FoundFlg = 1
                End If
            Else
                matchstring = matchstring & Str(Devlist(el)) & " "
                If el = 0 Then
                    founddev = Devlist(el)
                    Devfnd = Devlist(el)
                    FoundFlg = 1
                End If
            End If

            ' ibcnt does not change inside the loop, so this stores the same count on every pass.
            FoundNum = GPIB32Funcs.ibcnt
        Next el

        Numfound = GPIB32Funcs.ibcnt
        If Numfound > 63 Then
            Beep()
            txtError.Text = "Found " & Str(FoundNum) & " devices, check system and retry"
            txtError.Visible = True
            txtResults.Text = "FindLstn: Found" & Str(GPIB32Funcs.ibcnt) & " devices at addresses = " & matchstring
            txtResults.Text = txtResults.Text & NL & "CAUTION - Not all found devices listed - Check system and retry."
        ElseIf Numfound > 1 Then
            '         trying to figure out how many instruments found
            txtResults.Text = "FindLstn: Found" & Str(GPIB32Funcs.ibcnt) & " devices at addresses = " & matchstring
            txtResults.Text = txtResults.Text & NL & "Multiple devices found! Enter correct device address and press SET button."
        ElseIf Numfound = 1 Then
            txtResults.Text = "FindLstn: Found" & Str(GPIB32Funcs.ibcnt) & " device at address = " & matchstring
        ElseIf Numfound = 0 Then
            Beep()
            txtResults.Text = "FindLstn: No devices found"
            FoundFlg = 0 '       (there is no device to talk to)
            founddev = 0
        Else
            Beep()
            txtResults.Text = "FindLstn: Undetermined results - GPIB32Funcs.ibcnt = " & Str(GPIB32Funcs.ibcnt)
            FoundFlg = 0 '       (there is no device to talk to)
            founddev = 0
        End If
        ' Ends the found list with -1, the same terminator convention as addrlist.
        Devlist(GPIB32Funcs.ibcnt) = -1
showaddr:
        txtAddr.Text = Str(founddev) '     ' set the form to the first device address found
        ' On the FindLstn error path Devfnd is still 0, so Module3.addr becomes 0. When nothing is
        ' found, founddev is also 0 and the box shows 0.
        Module3.addr = Devfnd
    End Sub

    Private Sub cmdIFC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIFC.Click

        combCmd.Text = ""
        GPIB32Funcs.SendIFC(Bd)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("SendIFC Error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            txtResults.Text = "Interface Clear sent"
        End If

    End Sub

    Private Sub cmdInitialize_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInitialize.Click

        GPIB32Funcs.SendIFC(Bd)
        Dim winput As Short

        If GPIB32Funcs.ibsta And EERR Then
            gpiberr("SendIFC error")
            txtError.Text = RetMsg
            txtError.Visible = True
            Exit Sub
        Else
            txtError.Visible = False
            ' The controller's primary address must be known before FindLstn, because the address
            ' list leaves it out.
            GPIB32Funcs.ibask(Bd, IbaPAD, Ctlraddr)
            If GPIB32Funcs.ibsta And EERR Then
                gpiberr("ibpad error")
                txtError.Text = RetMsg
                txtError.Visible = True
                Exit Sub
            End If
            winput = 1
            GPIB32Funcs.ibsre(Bd, winput)
            If GPIB32Funcs.ibsta And EERR Then
                gpiberr("ibsre Error")
                txtError.Text = RetMsg
                txtError.Visible = True
                Exit Sub
            Else
                vtmo = 12
                ' 12 is a timeout code, not a time in seconds or milliseconds.
                GPIB32Funcs.ibtmo(Bd, vtmo)
                If GPIB32Funcs.ibsta And EERR Then
                    gpiberr("ibtmo Error")
                    txtError.Text = RetMsg
                    txtError.Visible = True
                    Exit Sub
                Else
                    ' Each step exits on error, so the buttons stay disabled as Form1_Load left
                    ' them until every step has succeeded.
                    Call cmdFindLstn_Click(cmdFindLstn, New System.EventArgs())
                    '            'Find the first instrument present at startup and sets addr to that address:
                    If FoundFlg = 1 Then '      'Found a device
                        dev = founddev '     ' set dev to the first device found
                        Device = founddev '  ' set the displayed Address to that of the found device
                    End If
                    '     ' Enable the buttons for a found device
                    cmdFindLstn.Enabled = True
                    cmdSpoll.Enabled = True
                    cmdDevClr.Enabled = True
                    cmdTrig.Enabled = True
                    cmdSet.Enabled = True
                    cmdRST.Enabled = True
                    cmdCLS.Enabled = True
                    cmdSend.Enabled = True
                    cmdRead.Enabled = True
                    cmdIFC.Enabled = True
                    cmdFindLstn.Enabled = True
                    cmdSpoll.Enabled = True
                    cmdDevClr.Enabled = True
                    cmdWrtData.Enabled = False
                    cmdCloseFile.Enabled = False
                    cmdOpenFile.Enabled = True
                    cmdStopRecord.Enabled = False
                    cmdStartRecord.Enabled = True
                    ckAuto.CheckState = System.Windows.Forms.CheckState.Checked '        'set auto query to true
                End If
            End If
        End If

    End Sub

    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        Dim Receivestring As String
        Dim Trailch As String
        Dim num As Integer
        Receivestring = SPACE80S

        ' The buffer is preset to 80 spaces. On success RTrim strips the unused padding. On a
        ' receive error Instring keeps its 80 spaces, which is not empty.
        Instring = SPACE80S

        GPIB32Funcs.Receive(Bd, Module3.addr, Instring, 2)

        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("Receive Error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            txtResults.Text = VB.RTrim(Instring)
            Instring = VB.RTrim(Instring)

        End If

    End Sub


    Private Sub cmdRST_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRST.Click
        Dim Sendstring As String
        Sendstring = "*RST"
        Dim Receivestring As String

        Receivestring = SPACE80S
        Dim Senddata As Short
        txtResults.Text = ""
        combCmd.Text = ""

        Senddata = 1  ' send delimiter string with instruction
        GPIB32Funcs.Send(Bd, Module3.addr, Sendstring, Senddata)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("Send error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False

            txtResults.Text = "*RST sent to device" & Str(Device)

        End If
    End Sub

    Private Sub cmdSend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSend.Click

        ' a "cmdwrite"
        Dim sendstring As String
        sendstring = combCmd.Text()

        Dim Receivestring As String
        Dim senddata As Short


        Receivestring = SPACE80S
        txtResults.Text = ""
        senddata = 1  ' send delimiter string with instruction
        GPIB32Funcs.Send(Bd, Module3.addr, sendstring, senddata)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("Send error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            ' automatically queries  -- will read a response if the command contains a "?" anywhere
            If ckAuto.CheckState = System.Windows.Forms.CheckState.Checked And Not InStr(sendstring, "?") = 0 Then
                'auto query mode is set and the question mark is in the query instring
                cmdRead_Click(cmdRead, New System.EventArgs())
            Else

                txtResults.Text = "Send String => " & sendstring
            End If
        End If

    End Sub


    Private Sub cmdSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSet.Click

        Dim addrnum As Double

        Dim addrlen As Short
        Dim nsave As Short
        Dim high As Short
        Dim low As Short
        Dim listen As Short

        txtError.Visible = False

        ' make sure the device is not the same as the controller
        ' check length of the number
        ' if 4 characters, make sure it's in the valid range of 100 to 3030
        ' if it's too high a number alert the user
        ' check system to make sure it's a good number
        addrnum = Val(txtAddr.Text)

        If addrnum <> Ctlraddr Then
            ' FoundFlg stays 0 unless ibln reports a listener, or the entry was rejected before
            ' that.
            FoundFlg = 0
            ' ok to set the address

             ' check against the extended address range
            If addrnum >= 100 And addrnum <= 3030 And addrnum Mod 100 <= 30 Then
                addrlen = Len(txtAddr.Text)


                If addrlen = 3 Then
                    high = Val(VB.Left(txtAddr.Text, 1))
                    low = Val(Mid(txtAddr.Text, 2, 2)) + 96
                    ' 3-digit entry: the first digit is the primary address, the last two are the
                    ' secondary plus 96, packed as low*256+high. For "512": high 5, low 12+96 =
                    ' 108, addr = 108*256+5 = 27653.
                    Module3.addr = (low * 256) + high
                Else
                    If addrlen = 4 Then
                        high = Val(VB.Left(txtAddr.Text, 2))
                        low = Val(Mid(txtAddr.Text, 3, 2)) + 96
                        ' 4-digit entry: the first two digits are the primary address. For "1005":
                        ' high 10, low 5+96 = 101, addr = 101*256+10 = 25866.
                        Module3.addr = (low * 256) + high
                    Else
                        txtError.Text = "Length of address is out of range, reenter"
                        txtError.Visible = True
                        GoTo selxit
                    End If
                End If

            Else
                If addrnum >= 0 And addrnum <= 30 Then '      ' check everything else
                    high = Val(txtAddr.Text)
                    low = 0
                    Module3.addr = high
                Else
                    Beep()
                    txtResults.Text = "Device Address outside of 0 to 30 or 100 to 3030 range, please reenter"
                    GoTo selxit
                End If
            End If

            '      ' set the address given the array "addr" holds the address


            Device = Val(txtAddr.Text)
            ' A nonzero listen means a listener answered. For a plain 0 to 30 address, low is 0.
            GPIB32Funcs.ibln(Bd, high, low, listen)
            If (listen = 0) Then
                txtResults.Text = "Device not present at address " & Str(Device) & ".  Check device address and retry"
                Beep()
            Else
                Module3.dev = high
                txtResults.Text = "Device Address => " & Str(Device)
                FoundFlg = 1
            End If
        Else
            Beep()
            txtResults.Text = "New Device address same as Controller's address,  please reenter"
        End If


selxit:
        combCmd.Text = ""
    End Sub

    Private Sub cmdSpoll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpoll.Click

        combCmd.Text = ""
        Dim result As Short

        GPIB32Funcs.ReadStatusByte(Bd, Module3.addr, result)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("SPoll Error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            txtResults.Text = "Serial poll response for device" & Str(Device) & " = " & Str(result)
        End If

    End Sub

    Private Sub Form1_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles Me.Load

        Dim Revstring As String

        ' NL is CR followed by LF, used to put result messages on separate lines.
        NL = vbCrLf
        SPACE80S = Space(80)
        Revstring = "Revised 05-02-2007"
        txtRev.Text = Revstring 'show the revision number at lower right
        txtError.Text = ""
        txtResults.Text = ""
        Bd = 0
        bddev = 0
        Ctlraddr = 0
        dev = 4 '                    ' Set default device address
        addr = 4 '                    ' Set default Address
        Device = 4 '                 ' Set default Displayed Device
        txtAddr.Text = addr
        txtRev.Text = "Revised " & Revdate

        '     'make initialize the only button available
        cmdInitialize.Enabled = True
        cmdExit.Enabled = True
        ' This must come after txtAddr.Text is set above. Setting the text fires TextChanged,
        ' which enables Set, so this line turns it off again. Typing an address before Initialize
        ' still enables Set.
        cmdSet.Enabled = False
        cmdRST.Enabled = False
        cmdCLS.Enabled = False
        cmdSend.Enabled = False
        cmdRead.Enabled = False
        cmdIFC.Enabled = False
        cmdFindLstn.Enabled = False
        cmdSpoll.Enabled = False
        cmdDevClr.Enabled = False
        cmdTrig.Enabled = False
        cmdWrtData.Enabled = False
        cmdCloseFile.Enabled = False
        cmdOpenFile.Enabled = False
        cmdStopRecord.Enabled = False
        cmdStartRecord.Enabled = False

        combCmd.Items.Insert(0, "*esr?")
        combCmd.Items.Insert(1, "*idn?")
        combCmd.Items.Insert(2, "*stb?")
        '    'Initial Checkbox settings for LF AND CR
        ckCR.CheckState = System.Windows.Forms.CheckState.Unchecked
        ckLF.CheckState = System.Windows.Forms.CheckState.Checked
        ckAuto.CheckState = System.Windows.Forms.CheckState.Checked

        txtResults.Enabled = True
        txtError.Enabled = False
        RecordFlg = 0
    End Sub

    Private Sub txtAddr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAddr.TextChanged

        ' Enables Set on any edit, including before Initialize has run.
        cmdSet.Enabled = True
    End Sub

    Private Sub cmdTrig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrig.Click
        combCmd.Text = ""
        GPIB32Funcs.Trigger(Bd, Module3.addr)
        If (GPIB32Funcs.ibsta And EERR) Then
            gpiberr("DevTrigger Error")
            txtError.Text = RetMsg
            txtError.Visible = True
        Else
            txtError.Visible = False
            txtResults.Text = "Device Trigger (GET) sent to device" & Str(Device)
        End If
    End Sub

    Public Sub cmdOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click


        'Checks that a trailing .txt file type is present
        If InStr(txtFileName.Text, ".txt") = 0 Then
            MsgBox("Missing .txt file type.  Reenter.")
            Exit Sub
        End If
        'Prepend the ..\ directory to look in the main directory
        FILE_NAME = ("..\") & txtFileName.Text
        '                 'tries to find the file
        If My.Computer.FileSystem.FileExists(FILE_NAME) Then
            'file found, display results for opening the data file named filename$
            MsgBox("File found. Data will be added to an existing file")
            sw = My.Computer.FileSystem.OpenTextFileWriter(FILE_NAME, True)
            cmdWrtData.Enabled = True
            cmdCloseFile.Enabled = True
            cmdOpenFile.Enabled = False
            FileOpenFlg = 1
        Else
            'file not found.  Display results for creating and opening a file
            'named filename$
            MsgBox("File not found. A new file will be created")
            ' Both branches open in append mode, which creates the file if it is missing, so the
            ' branches differ only in the message shown.
            sw = My.Computer.FileSystem.OpenTextFileWriter(FILE_NAME, True)
            cmdWrtData.Enabled = True
            cmdCloseFile.Enabled = True
            cmdOpenFile.Enabled = False
            FileOpenFlg = 1
        End If
    End Sub

    Public Sub cmdWrtData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWrtData.Click
        ' Writes the last reply stored by cmdRead_Click, not the current text of the results box.
        sw.WriteLine(Instring)
    End Sub

    Private Sub cmdCloseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseFile.Click
        ' Recording writes to sw, so it stops with the file.
        cmdStopRecord_Click(cmdStopRecord, New System.EventArgs())
        sw.Close()
        cmdWrtData.Enabled = False
        cmdCloseFile.Enabled = False
        cmdOpenFile.Enabled = True
        ' Open File becomes available again only once the writer is closed, so only one file is
        ' open at a time.
        FileOpenFlg = 0
    End Sub

    Private Sub combCmd_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles combCmd.KeyPress
        ' this subroutine allows the Enter key to activate a send from the combo box
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter sends the combo text the same way as pressing Send.
        If KeyAscii = 13 Then cmdSend_Click(cmdSend, New System.EventArgs())
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Public Sub cmdStartRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartRecord.Click
        ' Val returns 0 for empty or non-numeric text, so those entries are rejected with the same
        ' message.
        If Val(txtTimeDelay.Text) < 100 Then
            MsgBox("Time Delay value mising or less than 100 ms.  Reenter.")
            Exit Sub
        End If
        If FileOpenFlg = 0 Then
            MsgBox("No data file open.  Open a file before recording.")
            Exit Sub
        End If
        Timer1.Interval = Val(txtTimeDelay.Text)

        Timer1.Enabled = True
        RecordFlg = 1
        cmdStopRecord.Enabled = True
        cmdStartRecord.Enabled = False

        txtRecordCnt.Visible = True
        RecordCnt = 0
        txtRecordCnt.Text = Str(RecordCnt)
    End Sub

    Private Sub cmdStopRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopRecord.Click
        RecordFlg = 0
        cmdStopRecord.Enabled = False
        cmdStartRecord.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes go to sw, so a file must be opened with Open File before recording starts.
    ''' </summary>
    Public Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stop only clears RecordFlg; Timer1 keeps ticking and the ticks do nothing until
        ' recording restarts.
        If RecordFlg = 1 Then
            If ckSendCmd.Checked = True Then 'did the user ask us to send a command so new data is generated?
                ' If the command has no "?", or Auto Query is off, nothing new is read, and the
                ' previous reply in Instring is written again.
                Call cmdSend_Click(cmdSend, New System.EventArgs())
                If Instring <> "" Then
                    sw.WriteLine(Instring)
                Else
                    MsgBox("Instring = null, No data written")
                End If

            Else
                Call cmdRead_Click(cmdRead, New System.EventArgs())
                If Instring <> "" Then
                    sw.WriteLine(Instring)
                Else
                    MsgBox("Instring = null, No data written")
                End If
            End If
            RecordCnt = RecordCnt + 1 '    ' update the record count
            txtRecordCnt.Text = Str(RecordCnt)
        End If
    End Sub
End Class
