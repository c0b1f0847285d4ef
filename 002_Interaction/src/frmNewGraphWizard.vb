''' <summary>
''' Walks the user through loading a data file, marking missing values, choosing dependent,
''' independent, moderator and optional covariate variables, and picking moderator levels, then
''' fills the shared regression inputs and graph settings and closes. A single Next handler moves
''' WizardStep through 1, 2, 3, 5 and 6 by swapping the visible panels; no step 4 exists, and a
''' continuous moderator skips step 5. SPSS, Excel and tab-delimited loaders fill the shared Var
''' array and the Variable counts, the latter two through one text-table builder, with -999999
''' marking a missing number throughout. Three busy flags block closing while long work pumps
''' messages, so the failure and cancel paths clear LoadingData before closing.
''' </summary>
Public Class frmNewGraphWizard

    'Declare Input variables
    Dim WizardStep As Byte = 1
    ''' <summary>
    ''' While any of these three flags is set, frmNewGraphWizard_Closing refuses to close; they are
    ''' raised around work that calls Application.DoEvents, so a click cannot close the form
    ''' mid-load or mid-processing.
    ''' </summary>
    Dim LoadingData As Boolean = False
    Dim ProcessingMissingValues As Boolean = False
    Dim ProcessingData As Boolean = False
    ''' <summary>
    ''' Kept because Excel and tab-delimited loading finish later, in btnSEWOK_Click and
    ''' btnTDOK_Click.
    ''' </summary>
    Dim Filename As String
    ''' <summary>
    ''' The dialog's 1-based FilterIndex, read by btnBrowse_Click as 1 SPSS, 2 Excel, 3
    ''' tab-delimited.
    ''' </summary>
    Dim FileType As Byte
    ''' <summary>
    ''' Filled in the same order as cboWorksheets, so the combo's SelectedIndex finds the sheet name
    ''' again when the file is reopened.
    ''' </summary>
    Dim WorksheetFullName(255) As String  'doesn't need to be bigger than Excel's maximum


    Public Sub New()
        InitializeComponent()
        ' NextStep is wired here rather than by a Handles clause; it is the only Next handler and
        ' dispatches on WizardStep.
        AddHandler btnNext.Click, AddressOf NextStep
    End Sub


    Private Sub frmNewGraphWizard_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing while a flag is set would leave Var half-built, so the close is cancelled.
        If LoadingData Or ProcessingMissingValues Or ProcessingData Then
            e.Cancel = True
            Exit Sub
        End If

        ' Before step 6 the wizard is being abandoned, so the condition goes back to Ready; once
        ' ProcessData has reached step 6 it is left as it is.
        If WizardStep < 6 Then
            m.SetCondition(modMain.ProcessConditions.Ready)
        End If
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel is disabled from the start of a load until it succeeds, and during processing, so
        ' no busy flag is set when this close runs.
        m.SetCondition(modMain.ProcessConditions.Ready)
        Me.Close()
    End Sub


    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim DisplayName, h As String
        Dim g As Graphics
        Dim LenFile, x As Short

        g = lblFile.CreateGraphics

        ' Clears the progress display of any earlier load; Next stays disabled until a load
        ' succeeds.
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        lblLoadingData.Visible = False
        lblLoadingData.Text = "Loading Data..."
        lblLoadStatus.Visible = False
        lblLoadStatus.Text = ""

        btnNext.Enabled = False
        OpenFileDialog.ShowDialog()

        ' An empty FileName means nothing was chosen, so no load starts.
        If OpenFileDialog.FileName = "" Then
            lblFile.Text = " << no file selected >>"
        Else
            DisplayName = " " & OpenFileDialog.FileName & " "
            LenFile = g.MeasureString(DisplayName, lblFile.Font).Width

            ' Paths wider than 246 pixels are cut from the left so the file name at the end stays
            ' visible: from x = 4, each pass drops one more leading character and prefixes "...".
            ' For example " C:\data\survey.sav " first becomes "...data\survey.sav ", losing the
            ' leading space and "C:\", and shrinks further until it fits.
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
            FileType = OpenFileDialog.FilterIndex

            btnBrowse.Enabled = False
            btnCancel.Enabled = False

            ProgressBar.Visible = True
            lblLoadingData.Visible = True

            ' LoadingData stays set through the Excel and tab-delimited option panels and is
            ' cleared only by DataLoadedSuccessfully or a failure or cancel path.
            LoadingData = True

            ' Repaints and pumps messages so the progress bar and label appear before the load
            ' runs on this thread.
            Me.Invalidate()
            Application.DoEvents()
            ' Drops any earlier data so a failed load leaves no stale variables.
            Var = Nothing

            ' SPSS loads at once; Excel mode 0 only lists worksheets and waits for btnSEWOK;
            ' tab-delimited waits for btnTDOK so its options can be read. LoadFailed has already
            ' shown the error, so a failure just closes, with LoadingData cleared first so the
            ' Closing handler allows it.
            Select Case FileType
                Case 1  ' SPSS data file
                    Me.Cursor = Cursors.WaitCursor

                    If LoadSpssData(Filename) Then
                        DataLoadedSuccessfully()
                    Else
                        LoadingData = False
                        Me.Close()
                    End If

                    Me.Cursor = Cursors.Default

                Case 2  ' Excel data file
                    If Not LoadExcelData(Filename, 0) Then
                        LoadingData = False
                        Me.Close()
                    End If
                Case 3
                    PanelStep1.Visible = False
                    PanelOpenTabDelimited.Visible = True

                    Me.Invalidate()
                    Application.DoEvents()
                Case Else
            End Select
        End If
        ' A Graphics from CreateGraphics holds a device context and must be disposed.
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Shared end of each successful load: reports the counts the loader stored in Variable, clears
    ''' LoadingData so the form may close again, and re-enables the buttons so Next leads to step 2.
    ''' </summary>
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


    ''' <summary>
    ''' Collects the distinct non-missing values of one variable into its UniqueValues and grades it
    ''' by their count: exactly 2 is Dichotomous, 1 or 3 to 10 is Scale, more is Continuous. For
    ''' example cases 1, 2, 2, -999999, 1 give {1, 2}, so Dichotomous. Each case is matched linearly
    ''' against the values found so far.
    ''' </summary>
    Private Sub DetermineVariableMeasureType(ByVal VarIndex As Integer)
        Dim v As Variable = Var(VarIndex)
        Dim UniqueValues(0) As Double
        Dim Unique As Boolean
        Dim i, j As Integer

        ' Slot 0 is seeded with the first case that is not missing (the last case when all are
        ' missing), so the list of distinct values starts with one entry.
        Do While i < Variable.NumberOfCases - 1 AndAlso v(i) = -999999
            i += 1
        Loop
        UniqueValues(0) = v(i)
        ' The seeded slot 0 is matched again in this pass, so that value is not added twice.
        For i = 0 To Variable.NumberOfCases - 1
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
                    ' The array grows by one for each new value found.
                    ReDim Preserve UniqueValues(UniqueValues.Length)
                    UniqueValues(UniqueValues.Length - 1) = v(i)
                End If
            End If
        Next

        ' AssignGraphVariables sorts this array afterwards, and ProcessData takes dichotomous
        ' levels from it.
        Var(VarIndex).UniqueValues = UniqueValues 'Add unique values to variable properties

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


    ''' <summary>
    ''' Appends a period each time a variable in Var has the name built so far, scanning in index
    ''' order and skipping empty slots, which are the columns not yet created during loading. With
    ''' "age" at index 0 and "age." at index 1, "age" becomes "age." and then "age..".
    ''' </summary>
    Private Function UniqueVariableName(ByVal NameIn As String) As String
        Dim i As Integer
        For i = 0 To Var.Length - 1
            If Not IsNothing(Var(i)) Then
                If Var(i).Name = NameIn Then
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
        ' The flag is cleared first, or the Closing handler would cancel this close.
        LoadingData = False
        Me.Close()
    End Sub

    Private Sub btnSEWOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEWOK.Click
        ' Switches back to the step 1 panel so its progress bar shows mode 1 of LoadExcelData,
        ' which reopens the file and reads the chosen sheet.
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
        ' Loading waits until now so LoadTable can honour this panel's first-row-names checkbox.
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
        ' Only the third option takes a user-entered missing number; focusing and selecting the
        ' box lets the user type straight over its value.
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
    ''' txtMissing_TextChanged.
    ''' </summary>
    Private Sub txtMissing_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMissing.KeyPress
        ' Digits and control keys such as Backspace pass untouched; every other key is looked at
        ' below and swallowed by setting Handled.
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

    Private Sub txtMissing_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMissing.TextChanged
        If sender.Text.IndexOf("-") <> -1 Then
            ' A minus typed after other text is removed and the caret moved to the end, so "12-"
            ' becomes "12".
            If sender.Text.IndexOf("-") <> 0 Then
                'only let - in first position
                sender.Text = sender.Text.Remove(sender.Text.IndexOf("-"), 1)
                sender.SelectionStart = sender.Text.Length
            End If
        End If
    End Sub


    Private Sub txtMissing_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMissing.Validating
        'restore the default value if the entry is not a number

        If Not IsNumeric(sender.Text) Then
            ' A blank or non-numeric entry falls back to the value kept in the box's Tag, and
            ' ProcessMissingValues later converts the text with CDbl.
            sender.Text = sender.Tag
        End If
    End Sub

    '****************************************************************************************************
    'Procedures for Independent And Dependent and other Variable Panel
    '***************************************************************************************************
    Private Sub btnDependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDependent.Click
        Dim g As Graphics

        g = lblDependent.CreateGraphics

        ' The button toggles: with the slot empty it assigns the selected list item, otherwise it
        ' returns the assigned name to the top of the list. Only a variable whose Type is Numeric,
        ' found by its name, may be assigned.
        If lblDependent.Text = "" Then
            If lstAvailableVariables.SelectedIndex > -1 Then
                If Var(Variable.GetVariableIndexFromName(lstAvailableVariables.SelectedItem)).Type = Variable.Types.Numeric Then
                    lblDependent.Text = lstAvailableVariables.SelectedItem
                    ' Tag keeps the full name while Text may be shortened to fit; the unassign
                    ' branch and AssignGraphVariables both use Tag.
                    lblDependent.Tag = lblDependent.Text

                    ' Drops one trailing character at a time until the text fits in 116 pixels.
                    While g.MeasureString(lblDependent.Text, lblDependent.Font).Width > 116
                        lblDependent.Text = lblDependent.Text.Substring(0, lblDependent.Text.Length - 1)
                    End While

                    lstAvailableVariables.Items.RemoveAt(lstAvailableVariables.SelectedIndex)

                    ' The arrow shows which way the next click moves the name.
                    btnDependent.Text = "<<"
                Else
                    MsgBox("'" & lstAvailableVariables.SelectedItem & "' does not appear to be a numeric variable." & vbLf & vbLf & "The dependent variable must be numeric.", MsgBoxStyle.Exclamation, "Assign Graph Variables")
                End If
            End If
        Else
            lstAvailableVariables.Items.Insert(0, lblDependent.Tag)
            lblDependent.Text = ""
            lblDependent.Tag = ""

            btnDependent.Text = ">>"
        End If

        ' Re-evaluates Next after every assign or unassign.
        CheckVarsAssigned()
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Covariates are optional, so only the three single slots are tested, an empty label Text
    ''' meaning unassigned.
    ''' </summary>
    Private Sub CheckVarsAssigned()
        If lblDependent.Text <> "" And lblIndependent.Text <> "" And lblModerator.Text <> "" Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    Private Sub btnIndependent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIndependent.Click
        Dim g As Graphics

        g = lblIndependent.CreateGraphics

        ' Same toggle as btnDependent_Click, for the independent slot.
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
        g.Dispose()
    End Sub

    Private Sub btnModerator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModerator.Click
        Dim g As Graphics

        g = lblModerator.CreateGraphics

        ' Same toggle as btnDependent_Click, for the moderator slot.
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
        g.Dispose()
    End Sub

    Private Sub btnCovariates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCovariates.Click
        ' The direction follows whichever list holds a selection; the two SelectedIndexChanged
        ' handlers clear the other list's selection, so one at most is selected. Any number of
        ' numeric covariates may be added.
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

        ' Clearing both selections makes the next click start from a fresh choice.
        lstAvailableVariables.SelectedIndex = -1
        lstCovariates.SelectedIndex = -1

        CheckVarsAssigned()
    End Sub

    Private Sub lstAvailableVariables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAvailableVariables.SelectedIndexChanged
        ' Selecting here clears the covariate selection and points the shared button right, so the
        ' next click adds a covariate.
        If lstAvailableVariables.SelectedIndex > -1 Then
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
        ' btnSelectValue's Text records the direction; btnSelectValue_Click reads it to know which
        ' list to move from.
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
        If btnSelectValue.Text = ">>" Then
            lstSelectedValues.Items.Add(lstAvailableValues.SelectedItem)
            lstAvailableValues.Items.RemoveAt(lstAvailableValues.SelectedIndex)
        Else
            lstAvailableValues.Items.Insert(0, lstSelectedValues.SelectedItem)
            lstSelectedValues.Items.RemoveAt(lstSelectedValues.SelectedIndex)
        End If

        lstAvailableValues.SelectedIndex = -1
        lstSelectedValues.SelectedIndex = -1
        btnSelectValue.Enabled = False

        ' A scale moderator needs at least two chosen values before Next is enabled.
        If lstSelectedValues.Items.Count >= 2 Then
            btnNext.Enabled = True
        Else
            btnNext.Enabled = False
        End If
    End Sub

    '************************************************************************************************
    'Procedures for the wizard's steps
    '************************************************************************************************
    Private Sub NextStep(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' No case handles 4: AssignGraphVariables goes straight to step 5, and step 6 is reached
        ' only through ProcessData.
        Select Case WizardStep
            Case 1
                WizardStep = 2
                lblStep.Text = "Step 2: Missing Values"
                PanelStep1.Visible = False
                PanelStep2.Visible = True
            Case 2
                ' Missing numbers are replaced before step 3 computes any statistics.
                ProcessMissingValues()
                WizardStep = 3
                lblStep.Text = "Step 3: Assign Graph Variables"
                Dim i As Integer
                lstAvailableVariables.Items.Clear()
                ' Every variable is listed, text ones too; the numeric check happens when one is
                ' assigned.
                For i = 0 To Var.Length - 1
                    lstAvailableVariables.Items.Add(Var(i).Name)
                Next
                PanelStep2.Visible = False
                PanelStep3.Visible = True
                ' ProcessMissingValues leaves Next disabled, and it stays so until all three slots
                ' are filled.
                CheckVarsAssigned()
            Case 3
                AssignGraphVariables()
            Case 5
                ProcessData()
        End Select
    End Sub

    Private Sub ProcessMissingValues()
        Dim i, j As Integer
        Dim missingValue As Double

        ProcessingMissingValues = True
        btnNext.Enabled = False
        btnCancel.Enabled = False
        lblMissingValues.Visible = True
        ProgressBar2.Visible = True
        Application.DoEvents()

        ' Empty fields already hold -999999, so only a missing number given by the user is replaced.
        If optMissingValues3.Checked Then
            ' The match is exact: with 99 entered, values of 99.0 become missing and 99.5 stays.
            missingValue = CDbl(txtMissing.Text)
            For i = 0 To Var.Length - 1
                If Var(i).Type = Variable.Types.Numeric Then
                    For j = 0 To Variable.NumberOfCases - 1
                        If Var(i)(j) = missingValue Then Var(i)(j) = -999999
                    Next
                End If
                ' Integer division gives whole percentages, such as 33, 66 and 100 for three
                ' variables.
                ProgressBar2.Value = (i + 1) * 100 \ Var.Length
                Application.DoEvents()
            Next
        End If

        ' Also reached when no missing number was given and the loop was skipped.
        ProgressBar2.Value = 100
        btnCancel.Enabled = True
        ProcessingMissingValues = False
    End Sub

    Private Sub AssignGraphVariables()
        Dim i As Integer

        ' Names come from the labels' Tag, which holds the untruncated name.
        DependentIndex = Variable.GetVariableIndexFromName(lblDependent.Tag)
        IndependentIndex = Variable.GetVariableIndexFromName(lblIndependent.Tag)
        ModeratorIndex = Variable.GetVariableIndexFromName(lblModerator.Tag)
        If lstCovariates.Items.Count > 0 Then
            ' CovariateIndex is left Nothing when there are no covariates; the RegressionValue
            ' sizing and ProcessData both test for that.
            ReDim CovariateIndex(lstCovariates.Items.Count - 1)
            For i = 0 To lstCovariates.Items.Count - 1
                CovariateIndex(i) = Variable.GetVariableIndexFromName(lstCovariates.Items(i))
            Next
        Else
            CovariateIndex = Nothing
        End If

        ' The interaction term is the product of independent and moderator, missing where either is.
        Dim interaction As New Variable(UniqueVariableName(Var(IndependentIndex).Name & " * " & Var(ModeratorIndex).Name), Variable.Types.Numeric, Variable.NumberOfCases, 0)
        For i = 0 To Variable.NumberOfCases - 1
            If Var(IndependentIndex)(i) = -999999 Or Var(ModeratorIndex)(i) = -999999 Then
                interaction(i) = -999999
            Else
                ' For example independent 2 and moderator 3 give 6.
                interaction(i) = Var(IndependentIndex)(i) * Var(ModeratorIndex)(i)
            End If
        Next
        ' The interaction becomes the last element of Var, and InteractionIndex records where.
        ReDim Preserve Var(Var.Length)
        InteractionIndex = Var.Length - 1
        Var(InteractionIndex) = interaction

        ' RegressionValue has four slots, indexes 0 to 3, plus one per covariate from index 4, the
        ' layout ProcessData reads.
        If CovariateIndex Is Nothing Then
            ReDim RegressionValue(3)
        Else
            ReDim RegressionValue(3 + CovariateIndex.Length)
        End If

        ' These run on the shared Var after the interaction has been appended.
        ComputeMinsAndMaxs()
        ComputeMeans()
        ComputeStandardDeviations()
        ComputeZScores()
        DetermineVariableMeasureType(ModeratorIndex)
        ' Sorting makes the dichotomous labels and the scale value list ascend.
        Array.Sort(Var(ModeratorIndex).UniqueValues)

        PanelStep3.Visible = False
        WizardStep = 5
        lblStep.Text = "Step 5: Levels of the Moderator"
        ' A dichotomous moderator shows its two values with Next ready; a scale one waits for at
        ' least two chosen values; any other goes straight to processing.
        Select Case Var(ModeratorIndex).Measure
            Case Variable.Measures.Dichotomous
                lblPanelStep5_0.Text = "'" & Var(ModeratorIndex).Name & "' is dichotomous. The interaction graph will be drawn for its two values:"
                lblDichotomous0.Text = " " & Var(ModeratorIndex).UniqueValues(0)
                lblDichotomous1.Text = " " & Var(ModeratorIndex).UniqueValues(1)
                PanelStep5_0.Visible = True
                btnNext.Enabled = True
            Case Variable.Measures.Scale
                lblPanelStep5_1.Text = "Please select which values of '" & Var(ModeratorIndex).Name & "' you would like to use to draw the interaction graph:"
                lstAvailableValues.Items.Clear()
                lstSelectedValues.Items.Clear()
                For i = 0 To Var(ModeratorIndex).UniqueValues.Length - 1
                    lstAvailableValues.Items.Add(Var(ModeratorIndex).UniqueValues(i))
                Next
                PanelStep5_1.Visible = True
                btnNext.Enabled = False
            Case Else
                ProcessData()
        End Select
    End Sub

    Private Sub ProcessData()
        Dim levels() As Double
        Dim captions() As String
        Dim i, j As Integer
        Dim v As Variable = Var(ModeratorIndex)

        ' WizardStep 6 keeps the Closing handler from resetting the condition, and ProcessingData
        ' blocks closing while DoEvents runs.
        WizardStep = 6
        lblStep.Text = "Step 6: Processing Data"
        PanelStep5_0.Visible = False
        PanelStep5_1.Visible = False
        PanelStep6.Visible = True
        btnNext.Enabled = False
        btnCancel.Enabled = False
        ProcessingData = True
        ProgressBar3.Value = 0
        Application.DoEvents()
        StartTime = Now

        ' The levels are the two sorted values, the user's chosen values in the order they were
        ' moved, or for a continuous moderator the mean shifted by the Levels multiples of the
        ' standard deviation.
        Select Case v.Measure
            Case Variable.Measures.Dichotomous
                levels = New Double() {v.UniqueValues(0), v.UniqueValues(1)}
                captions = New String() {CStr(levels(0)), CStr(levels(1))}
            Case Variable.Measures.Scale
                ReDim levels(lstSelectedValues.Items.Count - 1)
                ReDim captions(lstSelectedValues.Items.Count - 1)
                For i = 0 To levels.Length - 1
                    levels(i) = lstSelectedValues.Items(i)
                    captions(i) = CStr(levels(i))
                Next
            Case Else
                levels = New Double() {v.Mean + Variable.Levels.MinusOneStandardDeviation * v.StandardDeviation, v.Mean, v.Mean + Variable.Levels.PlusOneStandardDeviation * v.StandardDeviation}
                captions = New String() {"Mean - 1 SD", "Mean", "Mean + 1 SD"}
        End Select
        ' Stored on the moderator before DoInitialStatisticalComputations; RegressionValue is read
        ' after that call.
        v.RegressionLevelValues = levels
        ProgressBar3.Value = 10

        DoInitialStatisticalComputations()
        ProgressBar3.Value = 60

        ' One line a level from the independent's minimum to its maximum, covariates at their means.
        Dim covariateTerm As Double = 0
        ' Holding covariates at their means adds a constant to every intercept: with one covariate
        ' of coefficient 0.5 and mean 4, that is 2.
        If Not CovariateIndex Is Nothing Then
            For j = 0 To CovariateIndex.Length - 1
                covariateTerm += RegressionValue(j + 4) * Var(CovariateIndex(j)).Mean
            Next
        End If
        m.lines.SetLineCount(levels.Length)
        m.legend.SetItemCount(levels.Length)
        For i = 0 To levels.Length - 1
            m.lines(i) = Var(IndependentIndex).Min
            m.lines.XMax(i) = Var(IndependentIndex).Max
            ' at a level the fitted line has intercept b0 + b2 * level and slope b1 + b3 * level
            Dim intercept As Double = RegressionValue(0) + RegressionValue(2) * levels(i) + covariateTerm
            ' Example with no covariates: b0 = 1, b1 = 2, b2 = 0.5, b3 = 0.1 and level 10 give
            ' intercept 6 and slope 3, so x from 0 to 5 runs y from 6 to 21.
            Dim slope As Double = RegressionValue(1) + RegressionValue(3) * levels(i)
            m.lines.YMin(i) = intercept + slope * m.lines(i)
            m.lines.YMax(i) = intercept + slope * m.lines.XMax(i)
            m.legend(i) = captions(i)
        Next
        m.legend.TitleText = v.Name
        m.xAxis.Text = Var(IndependentIndex).Name
        m.yAxis.Text = Var(DependentIndex).Name
        ' Each axis spans the observed minimum to maximum of its variable.
        SetAxisScale(m.xAxis, Var(IndependentIndex).Min, Var(IndependentIndex).Max)
        SetAxisScale(m.yAxis, Var(DependentIndex).Min, Var(DependentIndex).Max)
        ProgressBar3.Value = 70

        m.DefaultGraphSetup()
        GenerateOutput()
        ProgressBar3.Value = 100
        imgDone.Visible = True
        Application.DoEvents()

        ' Cleared before Close, or the Closing handler would cancel it.
        ProcessingData = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets a scale from Min to Max in steps of 1, 2 or 5 times a power of ten, about five steps,
    ''' so that the range is a whole number of increments as DrawGraph needs.
    ''' </summary>
    Private Sub SetAxisScale(ByVal a As Axis, ByVal Min As Double, ByVal Max As Double)
        Dim range As Double = Max - Min
        ' A zero or negative range falls back to the absolute value of Max, or 1 when Max is 0, so
        ' the logarithm below is defined.
        If range <= 0 Then range = Math.Max(Math.Abs(Max), 1)
        ' magnitude is the power of ten at or below a fifth of the range; the ratio of that fifth
        ' to it chooses the increment.
        Dim magnitude As Double = 10 ^ Math.Floor(Math.Log10(range / 5))
        Dim increment As Double = magnitude * 10
        ' Ratios under 1.5, 3 and 7 pick 1, 2 and 5 times the magnitude, and anything larger keeps
        ' 10. Example: Min 0 and Max 37 give range/5 = 7.4, magnitude 1, increment 10 and a scale
        ' from 0 to 40 in four steps.
        If range / 5 / magnitude < 1.5 Then
            increment = magnitude
        ElseIf range / 5 / magnitude < 3 Then
            increment = magnitude * 2
        ElseIf range / 5 / magnitude < 7 Then
            increment = magnitude * 5
        End If
        ' decimals counts the places the increment needs, 1 for 0.1 and 0 for 10; rounding to it
        ' removes floating drift such as 0.30000000000000004.
        Dim decimals As Integer = Math.Max(0, -Math.Floor(Math.Log10(increment)))
        a.ScaleIncrement = Math.Round(increment, decimals)
        a.ScaleMin = Math.Round(Math.Floor(Min / increment) * increment, decimals)
        a.ScaleMax = Math.Round(Math.Ceiling(Max / increment) * increment, decimals)
        ' Guards against a scale with no width: Min = Max = 4 gives increment 1 and both ends 4,
        ' so ScaleMax becomes 5.
        If a.ScaleMax <= a.ScaleMin Then a.ScaleMax = Math.Round(a.ScaleMin + increment, decimals)
        a.ScaleNumberOfDecimals = decimals
    End Sub

    '************************************************************************************************
    'Procedures for loading data
    '************************************************************************************************
    Private Function LoadTabDelimitedData(ByVal FileNameIn As String) As Boolean
        Dim rows As New ArrayList
        Dim line As String
        Try
            Dim reader As New System.IO.StreamReader(FileNameIn)
            line = reader.ReadLine()
            Do While Not line Is Nothing
                ' Blank lines are dropped; rows may have different field counts, which LoadTable
                ' pads.
                If line <> "" Then rows.Add(line.Split(vbTab))
                ' Reading fills the first half of the bar by stream position, which runs ahead of
                ' ReadLine because of buffering; LoadTable fills the second half. Math.Max avoids
                ' dividing by zero on an empty file.
                ProgressBar.Value = CInt(50 * reader.BaseStream.Position / Math.Max(1, reader.BaseStream.Length))
                line = reader.ReadLine()
            Loop
            reader.Close()
            LoadTable(rows, chkReadVariableNamesFromFirstRow2.Checked)
            Return True
        Catch x As Exception
            Return LoadFailed(x)
        End Try
    End Function

    Private Function LoadExcelData(ByVal FileNameIn As String, ByVal Mode As Integer) As Boolean
        Dim i As Integer
        Dim s As System.IO.FileStream = Nothing
        Try
            s = System.IO.File.Open(FileNameIn, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' Mode 0 lists the sheets and shows the worksheet panel; mode 1, from btnSEWOK_Click,
            ' reopens the file, moves to the chosen sheet and reads it.
            Dim reader As ExcelDataReader.IExcelDataReader = ExcelDataReader.ExcelReaderFactory.CreateReader(s)
            If Mode = 0 Then
                ' list the worksheets and let the user pick one
                cboWorksheets.Items.Clear()
                For i = 0 To reader.ResultsCount - 1
                    ' Names are stored in sheet order next to the combo items, so SelectedIndex
                    ' maps back to a name.
                    WorksheetFullName(i) = reader.Name
                    cboWorksheets.Items.Add(reader.Name)
                    reader.NextResult()
                Next
                cboWorksheets.SelectedIndex = 0
                PanelStep1.Visible = False
                PanelSelectExcelWorksheet.Visible = True
            Else
                ' NextResult advances one sheet at a time until the name matches the chosen one.
                Do While reader.Name <> WorksheetFullName(cboWorksheets.SelectedIndex)
                    reader.NextResult()
                Loop
                Dim rows As New ArrayList
                Do While reader.Read()
                    Dim fields(reader.FieldCount - 1) As String
                    Dim used As Boolean = False
                    For i = 0 To reader.FieldCount - 1
                        Dim value As Object = reader.GetValue(i)
                        ' Doubles are written in round-trip format with invariant culture, so
                        ' LoadTable's invariant parse gets back the same value whatever the
                        ' locale.
                        If TypeOf value Is Double Then
                            fields(i) = CType(value, Double).ToString("R", Globalization.CultureInfo.InvariantCulture)
                        ElseIf Not value Is Nothing Then
                            fields(i) = value.ToString()
                        Else
                            fields(i) = ""
                        End If
                        If fields(i) <> "" Then used = True
                    Next
                    ' Rows with every field empty are skipped.
                    If used Then rows.Add(fields)
                    ' RowCount is the sheet's full row count, so skipped rows keep the bar short
                    ' of its half mark.
                    ProgressBar.Value = CInt(50 * rows.Count / Math.Max(1, reader.RowCount))
                Loop
                LoadTable(rows, chkReadVariableNamesFromFirstRow.Checked)
            End If
            s.Close()
            Return True
        Catch x As Exception
            ' The stream is closed on failure too before the error is reported.
            If Not s Is Nothing Then s.Close()
            Return LoadFailed(x)
        End Try
    End Function

    ''' <summary>
    ''' Reads an SPSS system file as written little-endian, compressed (bytecode) or not.
    ''' </summary>
    Private Function LoadSpssData(ByVal FileNameIn As String) As Boolean
        Dim r As System.IO.BinaryReader = Nothing
        Dim ascii As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
        ' names and widths hold one entry per variable; segmentVariable and segmentOffset hold one
        ' per 8-byte segment of a case, giving its variable and its byte offset within that
        ' variable.
        Dim names As New ArrayList, widths As New ArrayList, segmentVariable As New ArrayList, segmentOffset As New ArrayList
        Dim longNames As String = ""
        Dim i, j, l As Integer
        Try
            r = New System.IO.BinaryReader(System.IO.File.OpenRead(FileNameIn))
            ' file header record
            Dim recordType As String = ascii.GetString(r.ReadBytes(4))
            r.ReadBytes(60)
            Dim layout As Integer = r.ReadInt32()
            If recordType <> "$FL2" Or (layout <> 2 And layout <> 3) Then Throw New Exception("This is not an SPSS data file written on a little-endian system, or it is damaged.")
            r.ReadInt32()
            ' 0 means raw data and 1 bytecode compression.
            Dim compressed As Integer = r.ReadInt32()
            If compressed > 1 Then Throw New Exception("ZLIB compressed SPSS data files are not supported.")
            r.ReadInt32()
            ' A negative count means the count is unknown, and the data loop then reads until the
            ' data ends.
            Dim caseCount As Integer = r.ReadInt32()
            ' Bias is subtracted from each numeric bytecode to give its value.
            Dim bias As Double = r.ReadDouble()
            r.ReadBytes(84)

            ' dictionary records, up to the termination record 999
            Do
                Select Case r.ReadInt32()
                    Case 2
                        ' Type 0 is numeric, a positive type is a string's width in bytes, and -1
                        ' is a continuation segment of the string before it.
                        Dim type As Integer = r.ReadInt32()
                        Dim hasLabel As Integer = r.ReadInt32()
                        Dim missingCount As Integer = r.ReadInt32()
                        r.ReadBytes(8)
                        Dim shortName As String = ascii.GetString(r.ReadBytes(8)).Trim()
                        ' The label is padded to a multiple of 4 bytes, so a 5-byte label occupies
                        ' 8.
                        If hasLabel = 1 Then r.ReadBytes(((r.ReadInt32() + 3) \ 4) * 4)
                        ' Missing-value entries take 8 bytes each; a negative count is read by its
                        ' absolute value.
                        r.ReadBytes(8 * Math.Abs(missingCount))
                        If type >= 0 Then
                            names.Add(shortName)
                            widths.Add(type)
                            segmentOffset.Add(0)
                        Else
                            ' continuation of a string wider than 8 bytes
                            segmentOffset.Add(segmentOffset(segmentOffset.Count - 1) + 8)
                        End If
                        ' Every record, continuation or not, adds one segment of the latest
                        ' variable: a 20-byte string gives one record and two continuations, at
                        ' offsets 0, 8 and 16.
                        segmentVariable.Add(names.Count - 1)
                    Case 3
                        l = r.ReadInt32()
                        For i = 1 To l
                            r.ReadBytes(8)
                            ' Each label follows an 8-byte value and a length byte, padded so the
                            ' length byte and label fill a multiple of 8: a 5-byte label takes 7
                            ' more bytes.
                            r.ReadBytes(((r.ReadByte() + 8) \ 8) * 8 - 1)
                        Next
                    Case 4
                        ' Skipped: 4 bytes for each counted item.
                        r.ReadBytes(4 * r.ReadInt32())
                    Case 6
                        ' Skipped: 80-byte lines.
                        r.ReadBytes(80 * r.ReadInt32())
                    Case 7
                        Dim subtype As Integer = r.ReadInt32()
                        Dim size As Integer = r.ReadInt32()
                        ' Extension records carry size times count bytes; subtype 13 is kept for
                        ' long names, and subtype 20 names the text encoding, where an unknown
                        ' name throws and fails the load.
                        Dim data() As Byte = r.ReadBytes(size * r.ReadInt32())
                        If subtype = 13 Then longNames = ascii.GetString(data)
                        If subtype = 20 Then enc = System.Text.Encoding.GetEncoding(ascii.GetString(data))
                    Case 999
                        ' The termination record carries one more Int32 before the data begins.
                        r.ReadInt32()
                        Exit Do
                    Case Else
                        Throw New Exception("The SPSS data file is damaged.")
                End Select
            Loop
            If names.Count = 0 Then Throw New Exception("The SPSS data file holds no variables.")

            ' the long variable names record maps short names to the names as the dictionary holds them
            For Each pair As String In longNames.Split(vbTab)
                Dim nameParts() As String = pair.Split(New Char() {"="c}, 2)
                ' "INCOME=Household Income" renames INCOME; splitting into at most two parts keeps
                ' any later "=" in the long name, and a pair whose short name is not found is
                ' ignored.
                If nameParts.Length = 2 AndAlso names.IndexOf(nameParts(0)) >= 0 Then names(names.IndexOf(nameParts(0))) = nameParts(1)
            Next

            ' data: each case is one 8-byte element a segment
            Dim cases As New ArrayList
            Dim commands(7) As Byte
            Dim commandIndex As Integer = 8
            ' Reads caseCount cases, or until the data ends when the count is unknown.
            Do While caseCount < 0 Or cases.Count < caseCount
                Dim values(names.Count - 1) As Object
                For j = 0 To segmentVariable.Count - 1
                    ' commands and commandIndex are passed by reference and persist across calls,
                    ' because a block of eight bytecodes can span cases.
                    Dim element() As Byte = ReadSpssElement(r, compressed = 1, bias, commands, commandIndex)
                    If element Is Nothing Then
                        ' Data ending before a case's first segment is the normal end; ending
                        ' mid-case is damage.
                        If j = 0 Then Exit Do
                        Throw New Exception("The SPSS data file is damaged.")
                    End If
                    i = segmentVariable(j)
                    If widths(i) = 0 Then
                        ' A numeric variable is one segment, read as a double.
                        values(i) = BitConverter.ToDouble(element, 0)
                    Else
                        ' A string's buffer is created at its first segment, rounded up to whole
                        ' segments, such as 24 bytes for width 20, and each segment is copied to
                        ' its offset.
                        If segmentOffset(j) = 0 Then values(i) = New Byte(((widths(i) + 7) \ 8) * 8 - 1) {}
                        Array.Copy(element, 0, values(i), segmentOffset(j), 8)
                    End If
                Next
                cases.Add(values)
                ProgressBar.Value = CInt(50 * r.BaseStream.Position / r.BaseStream.Length)
            Loop
            r.Close()

            ' one Variable a column; system-missing becomes the program's missing marker
            ReDim Var(names.Count - 1)
            For i = 0 To names.Count - 1
                If widths(i) = 0 Then
                    Var(i) = New Variable(UniqueVariableName(names(i)), Variable.Types.Numeric, cases.Count, 0)
                Else
                    Var(i) = New Variable(UniqueVariableName(names(i)), Variable.Types.Text, 0, cases.Count)
                End If
                For j = 0 To cases.Count - 1
                    If widths(i) = 0 Then
                        ' -Double.MaxValue is the system-missing value, whether stored directly or
                        ' produced by bytecode 255.
                        If cases(j)(i) = -Double.MaxValue Then
                            Var(i)(j) = -999999
                        Else
                            Var(i)(j) = cases(j)(i)
                        End If
                    Else
                        ' Only the declared width is decoded, in the file's encoding, and the
                        ' padding spaces are trimmed from the end.
                        Var(i).CaseString(j) = enc.GetString(cases(j)(i), 0, widths(i)).TrimEnd()
                    End If
                Next
                ' Building the variables fills the second half of the bar.
                ProgressBar.Value = 50 + CInt(50 * (i + 1) / names.Count)
            Next
            Variable.NumberOfVariables = names.Count
            Variable.NumberOfCases = cases.Count
            Return True
        Catch x As Exception
            If Not r Is Nothing Then r.Close()
            Return LoadFailed(x)
        End Try
    End Function

    ''' <summary>
    ''' Returns the next 8-byte element of the data, expanding the bytecode of a compressed file, or
    ''' Nothing at the end of the data.
    ''' </summary>
    Private Function ReadSpssElement(ByVal r As System.IO.BinaryReader, ByVal Compressed As Boolean, ByVal Bias As Double, ByRef Commands() As Byte, ByRef CommandIndex As Integer) As Byte()
        Dim element() As Byte
        ' Uncompressed data is read 8 bytes at a time; a short read marks the end.
        If Not Compressed Then
            element = r.ReadBytes(8)
            If element.Length < 8 Then Return Nothing
            Return element
        End If
        Do
            ' CommandIndex 8 means the current block of eight bytecodes is used up, so the next 8
            ' bytes are a new block; the caller starts it at 8 to force the first read.
            If CommandIndex = 8 Then
                Commands = r.ReadBytes(8)
                CommandIndex = 0
                If Commands.Length < 8 Then Return Nothing
            End If
            CommandIndex += 1
            Select Case Commands(CommandIndex - 1)
                ' Code 0 yields no element, so the loop moves on to the next bytecode.
                Case 0
                    ' padding
                Case 252
                    Return Nothing
                ' Code 253: the value follows as 8 raw bytes after the command block.
                Case 253
                    element = r.ReadBytes(8)
                    If element.Length < 8 Then Return Nothing
                    Return element
                Case 254
                    Return System.Text.Encoding.ASCII.GetBytes("        ")
                Case 255
                    Return BitConverter.GetBytes(-Double.MaxValue)
                Case Else
                    ' Codes 1 to 251 stand for code minus bias: with a bias of 100, code 105 gives
                    ' 5.
                    Return BitConverter.GetBytes(Commands(CommandIndex - 1) - Bias)
            End Select
        Loop
    End Function

    ''' <summary>
    ''' Fills Var() from rows of text fields. A column whose non-empty fields are all numbers is
    ''' numeric, with -999999 for an empty field; any other column is text.
    ''' </summary>
    Private Sub LoadTable(ByVal Rows As ArrayList, ByVal NamesInFirstRow As Boolean)
        Dim i, j, columns As Integer
        Dim firstCase As Integer = 0
        Dim number As Double
        Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
        Dim style As Globalization.NumberStyles = Globalization.NumberStyles.Float

        ' The widest row sets the column count; missing fields in shorter rows count as empty.
        For Each fields As String() In Rows
            columns = Math.Max(columns, fields.Length)
        Next
        If NamesInFirstRow Then firstCase = 1
        ' A header row on its own is not enough data.
        If columns = 0 Or Rows.Count <= firstCase Then Throw New Exception("The data source holds no cases.")

        ReDim Var(columns - 1)
        For i = 0 To columns - 1
            Dim name As String = "VAR" & (i + 1)
            ' A blank or absent header keeps the default name VAR followed by the column number
            ' from 1.
            If NamesInFirstRow AndAlso i < Rows(0).Length AndAlso Rows(0)(i).Trim() <> "" Then name = Rows(0)(i).Trim()
            Dim numeric As Boolean = True
            For j = firstCase To Rows.Count - 1
                ' Float style with invariant culture accepts "1.5", "-2" and "1e3" but not "1,5"
                ' or "1,000", so a column holding such text becomes a text column.
                If i < Rows(j).Length AndAlso Rows(j)(i).Trim() <> "" AndAlso Not Double.TryParse(Rows(j)(i), style, inv, number) Then numeric = False
            Next
            If numeric Then
                Var(i) = New Variable(UniqueVariableName(name), Variable.Types.Numeric, Rows.Count - firstCase, 0)
            Else
                Var(i) = New Variable(UniqueVariableName(name), Variable.Types.Text, 0, Rows.Count - firstCase)
            End If
            For j = firstCase To Rows.Count - 1
                Dim field As String = ""
                If i < Rows(j).Length Then field = Rows(j)(i).Trim()
                If Not numeric Then
                    ' Case indexes are shifted by firstCase so a header row is not counted as a
                    ' case.
                    Var(i).CaseString(j - firstCase) = field
                ElseIf field = "" Then
                    Var(i)(j - firstCase) = -999999
                Else
                    Var(i)(j - firstCase) = Double.Parse(field, style, inv)
                End If
            Next
            ProgressBar.Value = 50 + CInt(50 * (i + 1) / columns)
            Application.DoEvents()
        Next
        Variable.NumberOfVariables = columns
        Variable.NumberOfCases = Rows.Count - firstCase
    End Sub

    ''' <summary>
    ''' Clears Var so no partial data survives, shows the exception's message, and returns False so
    ''' the caller closes the form.
    ''' </summary>
    Private Function LoadFailed(ByVal x As Exception) As Boolean
        Var = Nothing
        MsgBox("An error occured while trying to load the data source." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Load Data")
        Return False
    End Function

End Class
