''' <summary>
''' Exercises the new-graph wizard's loaders for SPSS, Excel and tab-delimited files and checks what
''' ends up in the shared variable store. Each test creates and shows a wizard inside Run or
''' RunModal, calls a private loader or clicks a handler by name, disposes the wizard, and only then
''' inspects Variable and Var, which outlive the wizard. AssertVariables checks the counts, names
''' and types in one call.
''' </summary>
Public Class LoadDataTests
    ''' <summary>
    ''' The wizard is shown before use because a WinForms control reports Visible as False while its
    ''' form is hidden, and the worksheet panel check depends on that flag.
    ''' </summary>
    Private Shared Function NewWizard() As frmNewGraphWizard
        Dim w As New frmNewGraphWizard
        w.Show()
        Return w
    End Function

    ''' <summary>
    ''' Names and types are compared in column order, so a loader that reorders columns fails here
    ''' even when the counts are right.
    ''' </summary>
    Private Shared Sub AssertVariables(ByVal names() As String, ByVal types() As Variable.Types, ByVal cases As Integer)
        Assert.Equal(names.Length, Variable.NumberOfVariables)
        Assert.Equal(cases, Variable.NumberOfCases)
        Assert.Equal(names, Var.Select(Function(v) CStr(v.Name)).ToArray())
        Assert.Equal(types, Var.Select(Function(v) CType(v.Type, Variable.Types)).ToArray())
    End Sub

    <Theory>
    <InlineData("plain.sav")>
    <InlineData("packed.sav")>
    Public Sub SpssFileLoadsNumbersStringsAndSystemMissing(ByVal file As String)
        Run(Sub()
                Dim w = NewWizard()
                ' Both inline files must decode to identical variables and values, since they
                ' share every assertion below.
                Assert.True(CallPrivate(w, "LoadSpssData", IO.Path.Combine(DataPath, file)))
                w.Dispose()
            End Sub)
        AssertVariables({"id", "score", "participant_name"}, {Variable.Types.Numeric, Variable.Types.Numeric, Variable.Types.Text}, 4)
        Assert.Equal(New Double() {2.5, -999999, 7.25, -1}, Enumerable.Range(0, 4).Select(Function(i) CDbl(Var(1)(i))).ToArray())
        Assert.Equal("christopher", Var(2).CaseString(2))
    End Sub

    <Fact>
    Public Sub DamagedSpssFileLoadsNothingAndTellsWhy()
        ' Starts as True so that the assertion below proves the loader returned False and did not
        ' simply skip the assignment.
        Dim loaded As Boolean = True
        Dim titles = RunModal(Sub()
                                  Dim w = NewWizard()
                                  loaded = CallPrivate(w, "LoadSpssData", IO.Path.Combine(DataPath, "damaged.sav"))
                                  w.Dispose()
                              End Sub, Sub(f) Answer(f, "OK"))
        Assert.False(loaded)
        ' Exactly one message box, titled Load Data, is expected, and Var must stay Nothing rather
        ' than be partly filled.
        Assert.Equal(New String() {"Load Data"}, titles.ToArray())
        Assert.Null(Var)
    End Sub

    <Fact>
    Public Sub ExcelWorkbookListsItsSheetsThenLoadsTheChosenOne()
        Dim sheets() As String = Nothing
        Dim status As String = Nothing
        Run(Sub()
                Dim w = NewWizard()
                ' The wizard's Filename field is set as well, because the later btnSEWOK_Click
                ' step is given no path of its own.
                SetField(w, "Filename", IO.Path.Combine(DataPath, "book.xls"))
                Assert.True(CallPrivate(w, "LoadExcelData", IO.Path.Combine(DataPath, "book.xls"), 0))
                Assert.True(w.PanelSelectExcelWorksheet.Visible)
                sheets = w.cboWorksheets.Items.Cast(Of String).ToArray()
                ' Index 1 chooses Scores, the second of the two listed sheets, which is the sheet
                ' the assertions below describe.
                w.cboWorksheets.SelectedIndex = 1
                Click(w, "btnSEWOK_Click")
                status = w.lblLoadStatus.Text
                w.Dispose()
            End Sub)
        Assert.Equal(New String() {"Notes", "Scores"}, sheets)
        Assert.Equal("[ 3 variables, 3 cases ]", status)
        AssertVariables({"group", "score", "label"}, {Variable.Types.Numeric, Variable.Types.Numeric, Variable.Types.Text}, 3)
        Assert.Equal(New Double() {3.5, -999999, -0.25}, Enumerable.Range(0, 3).Select(Function(i) CDbl(Var(1)(i))).ToArray())
    End Sub

    <Fact>
    Public Sub TabDelimitedFileWithAndWithoutNamesRow()
        Dim status As String = Nothing
        Dim nextEnabled As Boolean
        Run(Sub()
                Dim w = NewWizard()
                SetField(w, "Filename", IO.Path.Combine(DataPath, "graph.dat"))
                Click(w, "btnTDOK_Click")
                status = w.lblLoadStatus.Text
                nextEnabled = w.btnNext.Enabled
                w.Dispose()
            End Sub)
        Assert.Equal("[ 7 variables, 40 cases ]", status)
        Assert.True(nextEnabled)
        Assert.Equal(-999999, CDbl(Var(5)(20)))

        Run(Sub()
                Dim w = NewWizard()
                ' With the names row turned off, the first row is read as data and the variables
                ' are named VAR1 to VAR3 by position.
                w.chkReadVariableNamesFromFirstRow2.Checked = False
                SetField(w, "Filename", IO.Path.Combine(DataPath, "nohead.dat"))
                Click(w, "btnTDOK_Click")
                w.Dispose()
            End Sub)
        AssertVariables({"VAR1", "VAR2", "VAR3"}, {Variable.Types.Numeric, Variable.Types.Text, Variable.Types.Numeric}, 3)
        Assert.Equal(New Double() {2.5, -999999, -4}, Enumerable.Range(0, 3).Select(Function(i) CDbl(Var(2)(i))).ToArray())
    End Sub
End Class
