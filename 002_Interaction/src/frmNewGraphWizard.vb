Public Class frmNewGraphWizard

    'Declare Input variables
    Dim WizardStep As Byte = 1
    Dim LoadingData As Boolean = False
    Dim ProcessingMissingValues As Boolean = False
    Dim ProcessingData As Boolean = False
    Dim Filename As String
    Dim FileType As Byte
    Dim WorksheetFullName(255) As String  'doesn't need to be bigger than Excel's maximum


    Public Sub New()
        InitializeComponent()
        ' Next has no Handles clause, so this is its only wiring.
        AddHandler btnNext.Click, AddressOf NextStep
    End Sub


    Private Sub frmNewGraphWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing is refused while any busy flag is set, so every failure path must clear
        ' LoadingData before calling Me.Close() or the form stays open.
        If LoadingData Or ProcessingMissingValues Or ProcessingData Then
            e.Cancel = True
            Exit Sub
        End If

        ' Only before step 6 is the main form put back to Ready. From step 6 on its condition is
        ' left as it is.
        If WizardStep < 6 Then
            m.SetCondition(Main.ProcessConditions.Ready)
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m.SetCondition(Main.ProcessConditions.Ready)
        Me.Dispose()
    End Sub


    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim DisplayName, h As String
        Dim g As Graphics
        Dim LenFile, x As Short
        Dim strsz As New SizeF

        g = lblFile.CreateGraphics

        ProgressBar.Visible = False
        ProgressBar.Value = 0
        lblLoadingData.Visible = False
        lblLoadingData.Text = "Loading Data..."
        lblLoadStatus.Visible = False
        lblLoadStatus.Text = ""

        btnNext.Enabled = False
        OpenFileDialog.ShowDialog()

        If OpenFileDialog.FileName = "" Then
            lblFile.Text = " << no file selected >>"
        Else
            DisplayName = " " & OpenFileDialog.FileName & " "
            LenFile = g.MeasureString(DisplayName, lblFile.Font).Width

            ' Keeps the path inside the 252-pixel label by dropping leading characters behind
            ' "...". The first pass removes four characters, and each further pass removes one
            ' more until the width is at most 246.
            If LenFile > 246 Then
                x = 3
                Do While LenFile > 246
                    x = x + 1
                    h = "..." & DisplayName.Substring(x)
                    LenFile = g.MeasureString(h, lblFile.Font).Width
                Loop

                DisplayName = h
            End If

            lblFile.Text = " " & DisplayName

            Filename = OpenFileDialog.FileName
            ' FilterIndex is 1-based and follows the filter order in OpenFileDialog.Filter: 1 is
            ' SPSS, 2 is Excel, 3 is tab-delimited. Reordering the filter breaks the Select Case
            ' below.
            FileType = OpenFileDialog.FilterIndex

            btnBrowse.Enabled = False
            ' Cancel is disabled during loading, so it cannot dispose the form while data is half
            ' loaded.
            btnCancel.Enabled = False

            ProgressBar.Visible = True
            lblLoadingData.Visible = True

            LoadingData = True

            ' Repaint now so the progress bar and label show before the synchronous load blocks
            ' the UI thread.
            Me.Invalidate()
            Application.DoEvents()
            ' Drops the previous data set before loading the new one.
            Var = Nothing

            Select Case FileType
                Case 1  ' SPSS data file
                    Me.Cursor = Cursors.WaitCursor

                    If LoadSpssData(Filename) Then
                        DataLoadedSuccessfully()
                    Else
                        ' Cleared first so that the Closing handler does not cancel this close.
                        LoadingData = False
                        Me.Close()
                    End If

                    Me.Cursor = Cursors.Default

                Case 2  ' Excel data file
                    ' On success nothing more happens here. DataLoadedSuccessfully runs later from
                    ' btnSEWOK_Click, and LoadingData stays True while the worksheet panel is
                    ' shown, which blocks closing until OK or Cancel there.
                    If Not LoadExcelData(Filename, 0) Then
                        LoadingData = False
                        Me.Close()
                    End If
                ' Loading waits for btnTDOK_Click. Until then LoadingData stays True, so the
                ' window cannot be closed except through that panel's buttons.
                Case 3
                    PanelStep1.Visible = False
                    PanelOpenTabDelimited.Visible = True

                    Me.Invalidate()
                    Application.DoEvents()
                Case Else
            End Select
        End If
    End Sub

    Private Sub DataLoadedSuccessfully()

        lblLoadingData.Text = "Data Loaded Successfully!"
        lblLoadStatus.Text = "[ " & Variable.NumberOfVariables & " variables, " & Variable.NumberOfCases & " cases ]"
        lblLoadStatus.Visible = True
        LoadingData = False

        btnBrowse.Enabled = True
        btnCancel.Enabled = True
        btnNext.Enabled = True
        btnNext.Focus()

    End Sub


    Private Sub DetermineVariableMeasureType(ByVal VarIndex As Integer)
        Dim v As Variable = Var(VarIndex)
        Dim UniqueValues(0) As Double
        Dim Unique As Boolean
        Dim i, j As Integer

        ' Slot 0 is seeded with the first case (i is still 0 here), so the list of distinct values
        ' starts with one entry.
        UniqueValues(i) = v(i)
        For i = 0 To Variable.NumberOfCases - 1
            ' -999999 is the internal missing marker (the same number txtMissing shows by
            ' default), so those cases are never counted as distinct values.
            If v(i) <> -999999 Then
                Unique = True

                For j = 0 To UniqueValues.Length - 1
                    If v(i) = UniqueValues(j) Then
                        Unique = False
                        Exit For
                    Else
                        If UniqueValues(j) = -999999 Then
                            Unique = False
                            Exit For
                        End If
                    End If
                Next

                If Unique Then
                    ' The array grows by one slot for each new value, so the scan costs roughly
                    ' cases times distinct values for each variable.
                    ReDim Preserve UniqueValues(UniqueValues.Length)
                    UniqueValues(UniqueValues.Length - 1) = v(i)
                End If
            End If
        Next

        Var(VarIndex).UniqueValues = UniqueValues 'Add unique values to variable properties

        ' Exactly 2 distinct values makes the variable Dichotomous, up to 10 makes it Scale, and
        ' more makes it Continuous. For example, {1, 2, 3} is Scale, and a variable with a single
        ' value also falls into Scale.
        If UniqueValues.Length = 2 Then
            Var(VarIndex).Measure = Variable.Measures.Dichotomous
        Else
            If UniqueValues.Length <= 10 Then
                Var(VarIndex).Measure = Variable.Measures.Scale
            Else
                Var(VarIndex).Measure = Variable.Measures.Continuous
            End If
        End If

    End Sub


    Private Function UniqueVariableName(ByVal NameIn As String) As String
        Dim i As Integer
        For i = 0 To Var.Length - 1
            If Not IsNothing(Var(i)) Then
                If Var(i).Name = NameIn Then
                    ' Each match, checked in index order, appends a dot. For example, "age"
                    ' against an existing "age" becomes "age.". Empty entries are skipped.
                    NameIn = Var(i).Name & "."
                End If
            End If
        Next i
        Return NameIn
    End Function
    '************************************************************************************************
    'Procedures for Select Excel Worksheet Panel
    '************************************************************************************************
    Private Sub btnSEWCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEWCancel.Click
        LoadingData = False
        Me.Close()
    End Sub

    Private Sub btnSEWOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEWOK.Click
        Me.Cursor = Cursors.WaitCursor

        PanelSelectExcelWorksheet.Visible = False
        PanelStep1.Visible = True

        Me.Invalidate()
        Application.DoEvents()

        If LoadExcelData(Filename, 1) Then
            DataLoadedSuccessfully()
        Else
            LoadingData = False
            Me.Close()
        End If

        Me.Cursor = Cursors.Default

    End Sub



    '************************************************************************************************
    'Procedures for Tab Delimited Data Panel
    '************************************************************************************************
    Private Sub btnTDOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDOK.Click
        Me.Cursor = Cursors.WaitCursor

        PanelOpenTabDelimited.Visible = False
        PanelStep1.Visible = True

        Me.Invalidate()
        Application.DoEvents()

        If LoadTabDelimitedData(Filename) Then
            DataLoadedSuccessfully()
        Else
            LoadingData = False
            Me.Close()
        End If

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnTDCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDCancel.Click
        LoadingData = False
        Me.Close()
    End Sub
    '************************************************************************************************
    'Procedures for Check Missing Values Panel
    '************************************************************************************************
    Private Sub optMissingValues(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMissingValues1.CheckedChanged, optMissingValues2.CheckedChanged, optMissingValues3.CheckedChanged
        If optMissingValues1.Checked Then
            txtMissing.Enabled = False
        ElseIf optMissingValues2.Checked Then
            txtMissing.Enabled = False
        ElseIf optMissingValues3.Checked Then
            txtMissing.Enabled = True
            txtMissing.Focus()
            txtMissing.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys, one "." and one "-". Where the minus may sit is enforced in
    ''' NumbersOnly2.
    ''' </summary>
    Private Sub NumbersOnly1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMissing.KeyPress
        If Char.IsControl(e.KeyChar) = False And Char.IsDigit(e.KeyChar) = False _
        Then
            If e.KeyChar = "." Then
                'Only allow the decimal if it hasn't been used yet.
                If sender.Text.IndexOf(".") <> -1 Then
                    'the textbox already has a decimal so ignore this one
                    e.Handled = True
                End If
            ElseIf e.KeyChar = "-" Then
                'Only allow the minus sign if it hasn't been used yet.
                If sender.Text.IndexOf("-") <> -1 Then
                    'the textbox already has a minus sign so ignore this one
                    e.Handled = True
                End If
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub NumbersOnly2(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMissing.TextChanged
        Dim CharRemainsAvailableForManipulation As Boolean = False

        If sender.Text.IndexOf("-") <> -1 Then
            If sender.Text.IndexOf("-") <> 0 Then
                'only let - in first position
                sender.Text = sender.Text.Substring(0, sender.Text.Length - 1)
                ' Setting Text resets the caret, so it is moved back to the end.
                sender.SelectionStart = sender.Text.Length
            End If
        End If
    End Sub


    Private Sub NumbersOnly3(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMissing.Validating
        'restore the default value if the entry is not a number

        If Not IsNumeric(sender.Text) Then
            ' Entries that are not numbers, such as "-" or "." on their own, are replaced by the
            ' Tag default "-999999".
            sender.Text = sender.Tag
        End If
    End Sub

    '****************************************************************************************************
    'Procedures for Independent And Dependent and other Variable Panel
    '***************************************************************************************************
    Private Sub btnDependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDependent.Click
        Dim g As Graphics

        g = lblDependent.CreateGraphics

        ' An empty Text means the slot is free. CheckVarsAssigned relies on this, so the slot must
        ' be cleared to "" and not to spaces.
        If lblDependent.Text = "" Then
            If lstAvailableVariables.SelectedIndex > -1 Then
                ' Only numeric variables can be assigned to a role.
                If Var(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
                    lblDependent.Text = lstAvailableVariables.SelectedItem
                    ' Tag keeps the full name because Text may be shortened to 116 pixels to fit
                    ' the 120-pixel label. Tag is what goes back to the list.
                    lblDependent.Tag = lblDependent.Text

                    While g.MeasureString(lblDependent.Text, lblDependent.Font).Width > 116
                        lblDependent.Text = lblDependent.Text.Substring(0, lblDependent.Text.Length - 1)
                    End While

                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)

                    btnDependent.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & vbLf & vbLf & "The dependent variable must be numeric.", MsgBoxStyle.Exclamation, "Assign Graph Variables")
                End If
            End If
        Else
            ' A released variable goes back to the top of the list, not to its old position.
            lstAvailableVariables.Items.Insert(0, lblDependent.Tag)
            lblDependent.Text = ""
            lblDependent.Tag = ""

            btnDependent.Text = ">>"
        End If

        CheckVarsAssigned()
    End Sub
    Private Sub CheckVarsAssigned()
        ' Covariates are optional. Next needs only the dependent, independent and moderator slots
        ' filled.
        If lblDependent.Text <> "" And lblIndependent.Text <> "" And lblModerator.Text <> "" Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnIndependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndependent.Click
        Dim g As Graphics

        g = lblIndependent.CreateGraphics

        If lblIndependent.Text = "" Then
            If lstAvailableVariables.SelectedIndex > -1 Then
                If Var(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
                    lblIndependent.Text = lstAvailableVariables.SelectedItem
                    lblIndependent.Tag = lblIndependent.Text

                    While g.MeasureString(lblIndependent.Text, lblIndependent.Font).Width > 116
                        lblIndependent.Text = lblIndependent.Text.Substring(0, lblIndependent.Text.Length - 1)
                    End While

                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)

                    btnIndependent.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & vbLf & vbLf & "The independent variable must be numeric.", MsgBoxStyle.Exclamation, "Assign Graph Variables")
                End If
            End If
        Else
            lstAvailableVariables.Items.Insert(0, lblIndependent.Tag)
            lblIndependent.Text = ""
            lblIndependent.Tag = ""

            btnIndependent.Text = ">>"
        End If

        CheckVarsAssigned()
    End Sub

    Private Sub btnModerator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModerator.Click
        Dim g As Graphics

        g = lblModerator.CreateGraphics

        If lblModerator.Text = "" Then
            If lstAvailableVariables.SelectedIndex > -1 Then
                If Var(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
                    lblModerator.Text = lstAvailableVariables.SelectedItem
                    lblModerator.Tag = lblModerator.Text

                    While g.MeasureString(lblModerator.Text, lblModerator.Font).Width > 116
                        lblModerator.Text = lblModerator.Text.Substring(0, lblModerator.Text.Length - 1)
                    End While

                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)

                    btnModerator.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & vbLf & vbLf & "The moderator variable must be numeric.", MsgBoxStyle.Exclamation, "Assign Graph Variables")
                End If
            End If
        Else
            lstAvailableVariables.Items.Insert(0, lblModerator.Tag)
            lblModerator.Text = ""
            lblModerator.Tag = ""

            btnModerator.Text = ">>"
        End If

        CheckVarsAssigned()
    End Sub

    Private Sub btnCovariates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovariates.Click
        ' The direction depends on which list has a selection, not on the button text. With
        ' nothing selected in either list the click does nothing.
        If lstAvailableVariables.SelectedIndex > -1 Then
            If Var(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
                lstCovariates.Items.Add(lstAvailableVariables.SelectedItem)
                lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)
            Else
                MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & vbLf & vbLf & "Covariates must be numeric.", MsgBoxStyle.Exclamation, "Assign Graph Variables")
            End If
        Else
            If lstCovariates.SelectedIndex > -1 Then
                lstAvailableVariables.Items.Insert(0, lstCovariates.SelectedItem)
                lstCovariates.Items.RemoveAt(lstCovariates.SelectedIndex)
            End If
        End If

        ' Both selections are cleared so that the next click starts with no direction chosen.
        lstAvailableVariables.SelectedIndex = -1
        lstCovariates.SelectedIndex = -1

        CheckVarsAssigned()
    End Sub

    Private Sub lstAvailableVariables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAvailableVariables.SelectedIndexChanged
        If lstAvailableVariables.SelectedIndex > -1 Then
            ' Selecting in one list clears the other, so at most one list drives btnCovariates.
            lstCovariates.SelectedIndex = -1
            btnCovariates.Text = ">>"
        End If
    End Sub
    Private Sub lstCovariates_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCovariates.SelectedIndexChanged
        If lstCovariates.SelectedIndex > -1 Then
            lstAvailableVariables.SelectedIndex = -1
            btnCovariates.Text = "<<"
        End If
    End Sub

    Private Sub lstAvailableValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAvailableValues.SelectedIndexChanged
        If lstAvailableValues.SelectedIndex > -1 Then
            btnSelectValue.Enabled = True
            btnSelectValue.Text = ">>"
        Else
            btnSelectValue.Enabled = False
        End If
    End Sub
    Private Sub lstSelectedValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelectedValues.SelectedIndexChanged
        If lstSelectedValues.SelectedIndex > -1 Then
            btnSelectValue.Enabled = True
            btnSelectValue.Text = "<<"
        Else
            btnSelectValue.Enabled = False
        End If
    End Sub

    Private Sub btnSelectValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectValue.Click
        ' The direction comes from the button text set by the two SelectedIndexChanged handlers.
        If btnSelectValue.Text = ">>" Then
            lstSelectedValues.Items.Add(lstAvailableValues.SelectedItem)
            lstAvailableValues.Items.RemoveAt(lstAvailableValues.SelectedIndex)
        Else
            ' Returned values go to the top of the available list.
            lstAvailableValues.Items.Insert(0, lstSelectedValues.SelectedItem)
            lstSelectedValues.Items.RemoveAt(lstSelectedValues.SelectedIndex)
        End If

        lstAvailableValues.SelectedIndex = -1
        lstSelectedValues.SelectedIndex = -1
        btnSelectValue.Enabled = False

        ' At least two moderator values must be chosen before Next is enabled.
        If lstSelectedValues.Items.Count >= 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

End Class
