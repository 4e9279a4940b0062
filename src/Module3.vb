''' <summary>
''' The GPIB address shared by every bus call of Form1, and the report of a failed call.
''' </summary>
Module Module3
    ''' <summary>
    ''' Packed address of the device in use: a primary address p is p; with a secondary address
    ''' it is sad*256 + pad, sad being 96 + n.
    ''' </summary>
    Public addr As Short
    Public dev As Short
    Public bddev As Short
    ''' <summary>
    ''' The text that gpiberr built for the last failed call.
    ''' </summary>
    Public RetMsg As String

    ''' <summary>
    ''' Builds RetMsg from msg and the status and error code of the call that failed.
    ''' </summary>
    Public Sub gpiberr(ByVal msg As String)
        RetMsg = msg & "  ibsta = &H" & Hex(GPIB32Funcs.ibsta) & "  iberr = " & GPIB32Funcs.iberr
    End Sub
End Module
