''' <summary>
''' Tests the new-graph wizard by calling its private handlers on the UI thread, then reading the
''' results from the shared main window m and the global Var array. ThroughStep3 loads graph.dat and
''' walks the steps with NextStep, giving each variable its role through Assign. After its last
''' Next, a continuous moderator finishes the graph, while a dichotomous or scale moderator stops at
''' a step 5 panel. The graph is checked through Legend, xAxisCovers, the line collection and the
''' statistical output text. Because the tests share m and Var, they depend on test parallelization
''' being disabled.
''' </summary>
Public Class WizardTests
    ''' <summary>
    ''' Loads graph.dat in a new wizard and takes it through steps 1 to 3, assigning the roles, then
    ''' presses Next once more.
    ''' </summary>
    Friend Shared Function ThroughStep3(ByVal dependent As String, ByVal independent As String, ByVal moderator As String, ByVal covariates() As String, Optional ByVal missingNumber As String = Nothing) As frmNewGraphWizard
        Dim w As New frmNewGraphWizard
        ' The wizard is shown first because a control inside a hidden form reports Visible as
        ' False, and the step 5 panel checks rely on Visible.
        w.Show()
        ' The file is set through the private Filename field, so no file dialog opens before
        ' btnTDOK_Click loads it.
        SetField(w, "Filename", IO.Path.Combine(DataPath, "graph.dat"))
        Click(w, "btnTDOK_Click")
        Click(w, "NextStep")
        If missingNumber IsNot Nothing Then
            ' These are set while the missing-value options are on screen, before the next
            ' NextStep leaves that step.
            w.optMissingValues3.Checked = True
            w.txtMissing.Text = missingNumber
        End If
        Click(w, "NextStep")
        Assign(w, dependent, "btnDependent_Click")
        Assign(w, independent, "btnIndependent_Click")
        Assign(w, moderator, "btnModerator_Click")
        For Each c As String In covariates
            Assign(w, c, "btnCovariates_Click")
        Next
        Click(w, "NextStep")
        Return w
    End Function

    Private Shared Sub Assign(ByVal w As frmNewGraphWizard, ByVal name As String, ByVal handler As String)
        ' A role is assigned by selecting the variable's name in the available list and pressing
        ' that role's button.
        w.lstAvailableVariables.SelectedItem = name
        Click(w, handler)
    End Sub

    Private Shared Function Legend() As String()
        Return Enumerable.Range(0, m.legend.ItemCount).Select(Function(i) CStr(m.legend(i))).ToArray()
    End Function

    <Fact>
    Public Sub ContinuousModeratorFitsTheLeastSquaresModelAndDrawsThreeLines()
        Dim w As frmNewGraphWizard = Nothing
        Run(Sub() w = ThroughStep3("y", "x", "w", {"c"}))
        ' least squares of y on 1, x, w, x*w, c over the 39 complete cases, computed outside the program
        Dim expected() As Double = {1.9131714132047555, 0.7429700798046828, 0.802311321311354, 0.26802409888676804, 1.5683599907007086}
        For i As Integer = 0 To 4
            Assert.Equal(expected(i), RegressionValue(i), 9)
        Next
        Assert.True(w.IsDisposed)
        Assert.Equal(New String() {"Mean - 1 SD", "Mean", "Mean + 1 SD"}, Legend())
        Assert.Equal(3, m.lines.LineCount)
        Assert.Equal(0.37, CDbl(m.lines(0)))
        ' The lines' x range of 0.37 to 9.48 must also fit within the axis scale checked below.
        Assert.Equal(9.48, CDbl(m.lines.XMax(2)))
        Assert.True(m.lines.YMax(2) > m.lines.YMax(0))
        Assert.Equal("w", m.legend.TitleText)
        Assert.True(xAxisCovers(0.37, 9.48))
        Assert.Contains("MODEL COEFFICIENTS", m.txtStatisticalOutput.Text)
        Assert.Contains("Simple Slope: REGISTRATION REQUIRED!", m.txtStatisticalOutput.Text)
        ' power is found at the 0.05 level: the critical F of F(4, 34), computed outside the program
        Dim critical As String = m.txtStatisticalOutput.Text.Split(CChar(vbLf)).First(Function(l) l.Contains("Critical F:"))
        ' The text after the first colon is parsed. F(4, 34) has 4 predictors and 39 - 5 = 34
        ' residual degrees of freedom.
        Assert.Equal(2.649894, CDbl(critical.Split(":"c)(1)), 4)
    End Sub

    Private Shared Function xAxisCovers(ByVal min As Double, ByVal max As Double) As Boolean
        ' The axis must span both values in a whole number of increments, within 1e-6. For
        ' example, min 0, max 10 and increment 2 give 5 steps.
        Dim steps As Double = (m.xAxis.ScaleMax - m.xAxis.ScaleMin) / m.xAxis.ScaleIncrement
        Return m.xAxis.ScaleMin <= min And m.xAxis.ScaleMax >= max And Math.Abs(steps - Math.Round(steps)) < 0.000001
    End Function

    <Fact>
    Public Sub DichotomousModeratorDrawsOneLineForEachOfItsTwoValues()
        Dim shown As String = Nothing
        Run(Sub()
                Dim w = ThroughStep3("y", "x", "d", {})
                Assert.True(w.PanelStep5_0.Visible)
                Assert.True(w.btnNext.Enabled)
                shown = w.lblDichotomous0.Text.Trim() & "," & w.lblDichotomous1.Text.Trim()
                Click(w, "NextStep")
            End Sub)
        Assert.Equal("0,1", shown)
        Assert.Equal(New String() {"0", "1"}, Legend())
        Assert.Equal(New Double() {0, 1}, CType(Var(ModeratorIndex).RegressionLevelValues, Double()))
    End Sub

    <Fact>
    Public Sub ScaleModeratorDrawsOneLineForEachChosenValue()
        Run(Sub()
                Dim w = ThroughStep3("y", "x", "s", {})
                Assert.True(w.PanelStep5_1.Visible)
                ' A scale moderator lists its distinct values and keeps Next disabled until at
                ' least one is chosen.
                Assert.Equal(New Object() {1.0, 2.0, 3.0}, w.lstAvailableValues.Items.Cast(Of Object).ToArray())
                Assert.False(w.btnNext.Enabled)
                ' Index 2 and then index 0 select 3 and then 1. The legend keeps that selection
                ' order.
                w.lstAvailableValues.SelectedIndex = 2
                Click(w, "btnSelectValue_Click")
                w.lstAvailableValues.SelectedIndex = 0
                Click(w, "btnSelectValue_Click")
                Assert.True(w.btnNext.Enabled)
                Click(w, "NextStep")
            End Sub)
        Assert.Equal(New String() {"3", "1"}, Legend())
        Assert.Equal(2, m.lines.LineCount)
    End Sub

    <Fact>
    Public Sub AModeratorWhoseFirstCaseIsMissingGetsTheMeasureAndValuesOfItsOtherCases()
        Dim found As New List(Of String)
        Run(Sub()
                Dim w As New frmNewGraphWizard
                ' Both sets hold 1, 2, 1, and the second has -999999 placed first. Both must yield
                ' measure 0 and unique values 1, 2.
                For Each cases() As Double In {New Double() {1, 2, 1}, New Double() {-999999, 1, 2, 1}}
                    ' The shared case count is set to match each set before Var is rebuilt around
                    ' a single variable z.
                    Variable.NumberOfCases = cases.Length
                    Var = {New Variable("z", Variable.Types.Numeric, cases.Length, 0)}
                    For i As Integer = 0 To cases.Length - 1
                        Var(0)(i) = cases(i)
                    Next
                    CallPrivate(w, "DetermineVariableMeasureType", 0)
                    found.Add(CStr(Var(0).Measure) & ": " & String.Join(", ", CType(Var(0).UniqueValues, Double())))
                Next
                w.Dispose()
            End Sub)
        Assert.Equal(New String() {"0: 1, 2", "0: 1, 2"}, found.ToArray())
    End Sub

    <Fact>
    Public Sub MissingNumberOptionDropsTheMarkedCases()
        Run(Sub() ThroughStep3("y", "x", "w", {"m"}, "-99"))
        Dim line As String = m.txtStatisticalOutput.Text.Split(CChar(vbLf)).First(Function(l) l.TrimStart().StartsWith("y: "))
        ' The fourth whitespace-separated field of the y line must be 37 once the cases holding
        ' -99 are left out.
        Assert.Equal(37, CDbl(line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(3)))
    End Sub

    <Fact>
    Public Sub CancelAtStep3PutsTheMainWindowBackToReady()
        Dim stepShown As String = Nothing
        ' modified is cleared so that the wizard alone is expected as a dialog, which the title
        ' assertion requires.
        Run(Sub() SetField(m, "modified", False))
        Dim titles = RunModal(Sub() CallPrivate(m, "NewInteractionGraph"),
                              Sub(f)
                                  SetField(f, "Filename", IO.Path.Combine(DataPath, "graph.dat"))
                                  Click(f, "btnTDOK_Click")
                                  Click(f, "NextStep")
                                  ' Two NextStep calls go from the loaded file to step 3, whose
                                  ' label is read before Cancel is pressed.
                                  Click(f, "NextStep")
                                  stepShown = CType(f, frmNewGraphWizard).lblStep.Text
                                  Click(f, "btnCancel_Click")
                              End Sub)
        Assert.Equal(New String() {"Interaction!"}, titles.ToArray())
        Assert.Equal("Step 3: Assign Graph Variables", stepShown)
        Assert.True(m.MenuFileNew.Enabled And m.MenuFileOpen.Enabled And m.ToolBarFileNew.Enabled)
        Assert.False(m.MenuFileSave.Enabled Or m.MenuFileExportGraph.Enabled Or m.MenuViewInteractionGraph.Enabled)
    End Sub
End Class
