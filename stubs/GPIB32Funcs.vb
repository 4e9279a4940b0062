' STAND-IN for gpib32.dll, the GPIB board's driver, and for the instruments on its bus. The real
' DLL and devices can't be had off Windows, so this module holds only the calls that Form1 makes.
' Which addresses hold an instrument is the setting GPIB_DEVICES (an environment variable), with
' addresses written as the Device Address box takes them: "4 512" is a device at 4 and one at
' primary 5, secondary 12. Unset is an empty bus. Each instrument does the plain IEEE 488.2 work
' for *IDN?, *ESR?, *STB?, *CLS and *RST; any other text is a command error.
Module GPIB32Funcs
    Public ibsta As Integer
    Public iberr As Integer
    Public ibcnt As Integer
    Public Const EERR As Integer = &H8000
    Public Const IbaPAD As Integer = &H1
    Public Const EBUS As Integer = 14
    Public Const ETAB As Integer = 20

    Private Const TIMO As Integer = &H4000
    Private Const [END] As Integer = &H2000
    Private Const CMPL As Integer = &H100
    Private Const ENOL As Integer = 2
    Private Const EABO As Integer = 6
    Private Const NOADDR As Short = -1

    Private Class Instrument
        Public Esr As Integer
        Public Reply As String = ""

        ' MAV (16) while a reply waits, ESB (32) while the event status register is not 0.
        Public Function StatusByte() As Short
            Return If(Reply = "", 0, 16) + If(Esr = 0, 0, 32)
        End Function
    End Class

    Private ReadOf As String
    Private ReadOnly Bus As New Dictionary(Of Integer, Instrument)

    ' The instrument at a packed address (sad*256 + pad, sad = 96 + n), or Nothing where none
    ' listens. GPIB_DEVICES is read on each use; a changed setting is a new bus, freshly cleared.
    Private Function Listener(ByVal address As Integer) As Instrument
        Dim setting As String = If(Environ("GPIB_DEVICES"), "")
        If setting <> ReadOf Then
            ReadOf = setting
            Bus.Clear()
            For Each entry As String In setting.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim n As Integer = Val(entry)
                If n >= 100 Then n = (n Mod 100 + 96) * 256 + n \ 100
                Bus(n) = New Instrument
            Next
        End If
        Dim found As Instrument = Nothing
        Bus.TryGetValue(address, found)
        Return found
    End Function

    Private Sub Done(Optional ByVal count As Integer = 0)
        ibsta = CMPL
        ibcnt = count
    End Sub

    ' ENOL: no listener; EABO: no talker, which the board sees as a timeout.
    Private Sub Fail(ByVal code As Integer)
        ibsta = EERR Or CMPL Or If(code = EABO, TIMO, 0)
        iberr = code
        ibcnt = 0
    End Sub

    Public Sub SendIFC(ByVal board As Integer)
        Done()
    End Sub

    Public Sub ibsre(ByVal board As Integer, ByVal v As Integer)
        Done()
    End Sub

    Public Sub ibtmo(ByVal board As Integer, ByVal code As Integer)
        Done()
    End Sub

    ' Form1 asks only for IbaPAD; the board's primary address is 0.
    Public Sub ibask(ByVal board As Integer, ByVal opt As Integer, ByRef value As Short)
        value = 0
        Done()
    End Sub

    ' Lists, for each primary address up to NOADDR, the device there, or else each device that
    ' listens only at one of its secondary addresses, packed; at most limit entries.
    Public Sub FindLstn(ByVal board As Integer, ByVal addrlist() As Short, ByVal results() As Short, ByVal limit As Integer)
        Dim listeners As New List(Of Integer)
        Dim i As Integer = 0
        Do While addrlist(i) <> NOADDR
            Dim pad As Integer = addrlist(i)
            If Listener(pad) IsNot Nothing Then
                listeners.Add(pad)
            Else
                For sad As Integer = 96 To 126
                    If Listener(sad * 256 + pad) IsNot Nothing Then listeners.Add(sad * 256 + pad)
                Next
            End If
            i += 1
        Loop
        Dim found As Integer = Math.Min(listeners.Count, limit)
        For n As Integer = 0 To found - 1
            results(n) = listeners(n)
        Next
        Done(found)
    End Sub

    Public Sub ibln(ByVal board As Integer, ByVal pad As Integer, ByVal sad As Integer, ByRef listen As Short)
        listen = If(Listener(sad * 256 + pad) Is Nothing, 0, 1)
        Done()
    End Sub

    Public Sub Send(ByVal board As Integer, ByVal address As Integer, ByVal text As String, ByVal eotmode As Integer)
        Dim device As Instrument = Listener(address)
        If device Is Nothing Then
            Fail(ENOL)
            Return
        End If
        Select Case UCase(Trim(text))
            Case "*IDN?"
                Dim sad As Integer = address \ 256
                device.Reply = "GPIB32Funcs stand-in,device at " & If(sad = 0, address, (address And 255) * 100 + sad - 96)
            Case "*ESR?"
                device.Reply = CStr(device.Esr)
                device.Esr = 0
            Case "*STB?"
                device.Reply = CStr(device.StatusByte())
            Case "*CLS"
                device.Esr = 0
            Case "*RST"
            Case Else
                device.Esr = device.Esr Or 32
        End Select
        Done(Len(text))
    End Sub

    ' Fills the start of buffer with the waiting reply, which it hands over.
    Public Sub Receive(ByVal board As Integer, ByVal address As Integer, ByRef buffer As String, ByVal term As Integer)
        Dim device As Instrument = Listener(address)
        If device Is Nothing OrElse device.Reply = "" Then
            Fail(EABO)
            Return
        End If
        Mid(buffer, 1) = device.Reply
        Done(Math.Min(Len(device.Reply), Len(buffer)))
        ibsta = ibsta Or [END]
        device.Reply = ""
    End Sub

    Public Sub DevClear(ByVal board As Integer, ByVal address As Integer)
        Dim device As Instrument = Listener(address)
        If device Is Nothing Then
            Fail(ENOL)
            Return
        End If
        device.Reply = ""
        Done()
    End Sub

    Public Sub Trigger(ByVal board As Integer, ByVal address As Integer)
        If Listener(address) Is Nothing Then
            Fail(ENOL)
            Return
        End If
        Done()
    End Sub

    Public Sub ReadStatusByte(ByVal board As Integer, ByVal address As Integer, ByRef result As Short)
        Dim device As Instrument = Listener(address)
        If device Is Nothing Then
            Fail(EABO)
            Return
        End If
        result = device.StatusByte()
        Done()
    End Sub
End Module
