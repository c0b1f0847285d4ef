Imports System.Management

''' <summary>
''' Holds the program's shared state and its startup and registration logic. Main builds a
''' 24-character machine ID from WMI hardware data with GetProductID and turns it into an expected
''' key with GetProductKey. It compares that key with the first line that LoadKey reads, which sets
''' Registered, and then shows the splash form followed by the main form. The module also declares
''' the Win32 hotkey and atom functions, the modifier and message constants, and the public variable
''' indexes and arrays that other code reads and writes.
''' </summary>
Module modMain

#Region "Global Declarations"

    'for registration settings
    Public m As New frmMain
    Private splash As New frmAbout
    Public Registered As Boolean = False

    'used for hotkeys
    Public Declare Function GlobalAddAtom Lib "kernel32" Alias "GlobalAddAtomA" (ByVal lpString As String) As Int16
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Int16) As Int16
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Integer
    Public Const MOD_ALT = &H1
    Public Const MOD_CONTROL = &H2
    Public Const MOD_SHIFT = &H4
    Public Const MOD_WIN = &H8
    Public Const WM_HOTKEY = &H312

    'for accessing data modeler
    Public HotkeyID1 As Short
    Public HotkeyID2 As Short

    'variables
    Public Var() As Variable
    Public DependentIndex As Integer
    Public IndependentIndex As Integer
    Public ModeratorIndex As Integer
    Public InteractionIndex As Integer
    Public CovariateIndex() As Integer
    Public RegressionValue() As Double
    Public UseScale As Boolean

    'conditions of the main form (frmMain.SetCondition)
    Public Enum ProcessConditions
        Ready = 0
    End Enum

#End Region

#Region "Main"

    Sub Main()
        ' For a given machine both sides are 24 characters long, so the file's default of "0"
        ' never matches and the program stays unregistered.
        If LoadKey() = GetProductKey(GetProductID()) Then
            Registered = True
        Else
            Registered = False
        End If
        ' ShowDialog is modal, so the main form opens only after the splash form closes, and Main
        ' returns when the main form closes.
        splash.ShowDialog()
        m.ShowDialog()
    End Sub

#End Region

#Region "Registration"

    Private ProductID As String

    Private Function LoadKey() As String
        Dim path As String = Application.StartupPath & "\registeration.key"
        Dim key As String
        Try
            If System.IO.File.Exists(path) Then
                ' Only the first line of the file is used as the key, and file number 1 is reused
                ' for both reading and writing.
                FileOpen(1, path, OpenMode.Input, OpenAccess.Read, OpenShare.LockRead)
                key = LineInput(1)
                FileClose(1)
            Else
                ' A missing file is created holding "0", so later runs find it and read the same
                ' value.
                FileOpen(1, path, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                PrintLine(1, "0")
                FileClose(1)
                key = "0"
            End If
        Catch ex As Exception
            MsgBox("Could not access registration information" & vbLf & vbLf & _
                    "Details: " & ex.Message, MsgBoxStyle.Exclamation, "Registration")
            key = "0"
        End Try
        Return key
    End Function

    ''' <summary>
    ''' Expects a ProductID of at least 24 characters. It takes the pairs at 0,4,...,20 followed by
    ''' the pairs at 2,6,...,22 and shifts the whole string 24 times. It then regroups the pairs in
    ''' the opposite order, shifts the first 12 characters 8 more times and shifts the last 12
    ''' characters 16 more times.
    ''' </summary>
    Function GetProductKey(ByVal ProductID As String) As String
        Dim i, a As Integer
        Dim temp As String
        Dim p As String = ""
        For i = 0 To 20 Step 4
            p = p & ProductID.Substring(i, 2)
        Next
        For i = 2 To 22 Step 4
            p = p & ProductID.Substring(i, 2)
        Next
        For a = 0 To 23
            temp = ""
            For i = 0 To p.Length - 1
                ' Each shift adds position+1 to the character code and wraps the result into 0-9
                ' and A-Z. For example, Z at index 1 gives 92, which wraps to 48+2 = 50, the digit
                ' 2. The digit 9 at index 0 gives 58, which moves up to 65, the letter A.
                Dim ch As Integer = Asc(p.Substring(i, 1))
                ch = ch + (i + 1)
                If ch > 90 Then ch = (48 + (ch - 90))
                If ch > 57 And ch < 65 Then ch = ch + 7
                temp = temp & Chr(ch)
            Next
            p = temp
        Next
        temp = p
        p = ""
        For i = 2 To 22 Step 4
            p = p & temp.Substring(i, 2)
        Next
        For i = 0 To 20 Step 4
            p = p & temp.Substring(i, 2)
        Next
        For a = 0 To 7
            temp = ""
            For i = 0 To 11
                Dim ch As Integer = Asc(p.Substring(i, 1))
                ch = ch + (i + 1)
                If ch > 90 Then ch = (48 + (ch - 90))
                If ch > 57 And ch < 65 Then ch = ch + 7
                temp = temp & Chr(ch)
            Next
            p = temp & p.Substring(12)
        Next
        For a = 0 To 15
            temp = ""
            For i = 12 To 23
                Dim ch As Integer = Asc(p.Substring(i, 1))
                ch = ch + (i + 1)
                If ch > 90 Then ch = (48 + (ch - 90))
                If ch > 57 And ch < 65 Then ch = ch + 7
                temp = temp & Chr(ch)
            Next
            p = p.Substring(0, 12) & temp
        Next
        Return p
    End Function

    Function GetProductID() As String
        ' A failing WMI call skips to the next statement, so a missing class or property just
        ' leaves Key shorter.
        On Error Resume Next

        Dim i As Integer
        Dim Key As String
        Key = ""
        'Get Serial number of Hardware: BIOS Serial Number
        Dim objWMIService As ManagementObjectSearcher
        Dim objItems As ManagementObjectCollection
        Dim objItem As ManagementObject
        Dim objWMIQuery As SelectQuery

        'BIOS Info
        objWMIQuery = New SelectQuery("SELECT * FROM Win32_BIOS")
        objWMIService = New ManagementObjectSearcher(objWMIQuery)
        objItems = objWMIService.Get()
        For Each objItem In objItems
            If Not IsNothing(objItem("ReleaseDate")) Then _
                Key &= objItem("ReleaseDate").ToString
            If Not IsNothing(objItem("Version")) Then _
                Key &= objItem("Version").ToString
            If Not IsNothing(objItem("Name")) Then _
                Key &= objItem("Name").ToString
            If Not IsNothing(objItem("Manufacturer")) Then _
                Key &= objItem("Manufacturer").ToString
            ' Only the first BIOS object contributes.
            Exit For
        Next

        'Physical Media
        objWMIQuery = New SelectQuery("SELECT * FROM Win32_PhysicalMedia")
        objWMIService = New ManagementObjectSearcher(objWMIQuery)
        objItems = objWMIService.Get()
        For Each objItem In objItems
            If Not IsNothing(objItem("SerialNumber")) Then _
                Key &= objItem("SerialNumber").ToString
            If Not IsNothing(objItem("Version")) Then _
                Key &= objItem("SerialNumber").ToString
        Next

        'and finally the key
        objWMIQuery = New SelectQuery("SELECT * FROM Win32_OperatingSystem")
        objWMIService = New ManagementObjectSearcher(objWMIQuery)
        objItems = objWMIService.Get()
        For Each objItem In objItems
            If Not IsNothing(objItem("SerialNumber")) Then _
                Key &= objItem("SerialNumber").ToString
        Next

        Key = Key.ToUpper
        ' Removing codes 0-48, 58-64 and 91-255 keeps only 1-9 and A-Z. The digit 0 (code 48) is
        ' removed as well.
        For i = 0 To 48
            Key = Key.Replace(Chr(i), "")
        Next

        For i = 58 To 64
            Key = Key.Replace(Chr(i), "")
        Next

        For i = 91 To 255
            Key = Key.Replace(Chr(i), "")
        Next

        ' A short ID is padded with Z, Y, X and so on, counting downward, until it reaches 24
        ' characters.
        i = 90
        While Key.Length < 24
            Key &= Chr(i)
            i -= 1
        End While

        Dim temp As String = ""
        ' Writes the even positions first and then the odd positions. Done twice, this reorders
        ' the string: for example, ABCDEF becomes ACEBDF and then AEDCBF.
        For i = 0 To Key.Length - 1 Step 2
            temp &= Key.Substring(i, 1)
        Next
        For i = 1 To Key.Length - 1 Step 2
            temp &= Key.Substring(i, 1)
        Next
        Key = temp

        temp = ""
        For i = 0 To Key.Length - 1 Step 2
            temp &= Key.Substring(i, 1)
        Next
        For i = 1 To Key.Length - 1 Step 2
            temp &= Key.Substring(i, 1)
        Next
        Key = temp

        ' Because truncation comes after the two reorderings, the kept part starts with the
        ' characters at original positions 0, 4, 8 and so on.
        If Key.Length > 24 Then Key = Key.Substring(0, 24)

        Dim ch As Integer
        Dim p As String = ""
        ' Applying the same position shift as GetProductKey once gives the final 24-character ID.
        For i = 0 To Key.Length - 1
            ch = Asc(Key.Substring(i, 1))
            'shift ch 
            ch = ch + (i + 1)
            If ch > 90 Then ch = (48 + (ch - 90))
            If ch > 57 And ch < 65 Then ch = ch + 7
            p = p & Chr(ch)
        Next
        objWMIService.Dispose()
        objItems.Dispose()
        objItem.Dispose()
        Return p
    End Function

#End Region

End Module
