''' <summary>
''' Checks a 24-character registration code, typed as four 6-character groups, against the key
''' GetProductKey derives from GetProductID. Each TextChanged handler calls CheckLength and moves
''' focus forward, so OK is enabled only when all four boxes are full. On a match the code is saved
''' beside the executable, Registered and the main form m are updated, and the dialog closes. On the
''' third mismatch the whole application ends.
''' </summary>
Public Class frmRegistrationCode
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts failed comparisons for this dialog instance and is never reset, so failures add up
    ''' across retries.
    ''' </summary>
    Private RegistrationAttempts As Integer = 0

    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '''''''''''''''''''''''''''''''''''''''''''
        '
        'Save registration code
        '
        '''''''''''''''''''''''''''''''''''''''''''

        Dim strRegKey As String = Application.StartupPath & "\registeration.key"
        Dim strRegCode As String

        Try

            strRegCode = txtRegCode1.Text & txtRegCode2.Text & txtRegCode3.Text & txtRegCode4.Text
            strRegCode = strRegCode.ToUpper '  Enforce uppercase letters only
            strRegCode = strRegCode.Replace(" ", "") ' Remove spaces
            ' The code is normalised before comparing, so a code typed as "ab0 c" becomes "ABOC".
            ' The expected key must therefore use the letter O where a zero might appear.
            strRegCode = strRegCode.Replace("0", "O") ' Convert zero's to the letter "O"

            strRegCode = strRegCode.Trim

            ' Only an exact match registers. An empty result returns without counting as an
            ' attempt.
            If strRegCode = GetProductKey(GetProductID()) Then

                ' Opening in output mode overwrites any existing key file with this one normalised
                ' line.
                FileOpen(1, strRegKey, OpenMode.Output, OpenAccess.Write, OpenShare.LockWrite)
                    PrintLine(1, strRegCode)
                FileClose(1)
                Registered = True
                m.MenuHelpRegisterNow.Visible = False
                m.Text = "Interaction!  " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
                MsgBox("Your copy of Interaction! was registered successfully!" & vbLf & vbLf & "Thank you for supporting my doctoral education!", vbInformation + vbOKOnly, "Registration")
                Me.Close()
                Exit Sub

            ElseIf strRegCode = "" Then

                Exit Sub

            Else

                RegistrationAttempts += 1

                ' The third failure ends the program with End. Earlier failures clear the boxes
                ' and disable OK until CheckLength re-enables it.
                If RegistrationAttempts = 3 Then

                    MsgBox("The registration code you entered is not valid. " & _
                    "This program will now exit.", vbExclamation + vbOKOnly, "Registration")
                    End

                Else

                    MsgBox("The registration code you entered is not valid. " & _
                    "Please try again.", vbExclamation + vbOKOnly, "Registration")
                    txtRegCode1.Text = "" : txtRegCode2.Text = "" : txtRegCode3.Text = "" : txtRegCode4.Text = ""
                    btnOK.Enabled = False
                    txtRegCode1.Focus()

                    Exit Sub

                End If

            End If

        Catch ex As Exception
            MsgBox("An error occured while attempting to register your copy of " & _
            "Interaction!" & vbLf & vbLf & _
            "Details: " & ex.Message, vbExclamation + vbOKOnly, _
            "Registration")
        End Try

    End Sub

    Private Sub CheckLength()

        If txtRegCode1.Text.Length = 6 And txtRegCode2.Text.Length = 6 And txtRegCode3.Text.Length = 6 And txtRegCode4.Text.Length = 6 Then
            btnOK.Enabled = True
            ' Processes pending messages so the enabled state applies before focus moves to OK.
            Application.DoEvents()
            btnOK.Focus()
        Else
            btnOK.Enabled = False
        End If

    End Sub

    Private Sub txtRegCode1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegCode1.TextChanged

        CheckLength()

        ' Once this box is full, focus moves to the next box with the caret after any text already
        ' there.
        If txtRegCode1.Text.Length = 6 Then
            txtRegCode2.Focus()
            txtRegCode2.SelectionStart = txtRegCode2.Text.Length
        End If

    End Sub

    Private Sub txtRegCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRegCode1.KeyPress, txtRegCode2.KeyPress, txtRegCode3.KeyPress, txtRegCode4.KeyPress

        ' Rejects any key that is not a digit, an uppercase letter or a control key such as
        ' Backspace.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not (Char.IsLetter(e.KeyChar) And Char.IsUpper(e.KeyChar)) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtRegCode2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegCode2.TextChanged

        CheckLength()

        If txtRegCode2.Text.Length = 6 Then
            txtRegCode3.Focus()
            txtRegCode3.SelectionStart = txtRegCode3.Text.Length
        End If

    End Sub

    Private Sub txtRegCode3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegCode3.TextChanged

        CheckLength()

        If txtRegCode3.Text.Length = 6 Then
            txtRegCode4.Focus()
            txtRegCode4.SelectionStart = txtRegCode4.Text.Length
        End If

    End Sub

    Private Sub txtRegCode4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRegCode4.TextChanged

        ' Box 4 has nowhere to advance, so CheckLength alone moves focus to OK once all boxes are
        ' full.
        CheckLength()

    End Sub

End Class
