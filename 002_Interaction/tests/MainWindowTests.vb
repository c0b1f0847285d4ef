Imports System.ComponentModel

''' <summary>
''' Drives the main window through its tree of settings panels, its Apply buttons, its scale and
''' size validation, the Edit menu, file save, open, export and print, help and registration, and
''' closing. Every test builds a graph with MakeGraph, which goes through the wizard to step 3, and
''' then works on the shared form m, so the order of actions inside a test matters. Handlers and
''' private members are reached by name through Click, CallPrivate, Field and SetField. AsRegistered
''' switches the shared Registered flag on only for the enclosed actions. Applies follows one
''' pattern for every settings panel: change the panel, press Apply, then check both the result and
''' the redraw.
''' </summary>
Public Class MainWindowTests
    ''' <summary>Makes a graph through the wizard's steps and shows the main window.</summary>
    Private Shared Sub MakeGraph()
        ' Show is called only when the form is hidden, so tests that share m can call MakeGraph
        ' again without showing it twice.
        Run(Sub()
                WizardTests.ThroughStep3("y", "x", "w", {"c"})
                If Not m.Visible Then m.Show()
            End Sub)
    End Sub

    Private Shared Sub SelectNode(ByVal path As String)
        ' Only the root nodes and their direct children are searched, which covers every two-level
        ' path such as Legend\Title Font; First throws if no FullPath matches.
        m.Tree.SelectedNode = m.Tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(n.Nodes.Cast(Of TreeNode))).First(Function(n) n.FullPath = path)
    End Sub

    Private Shared Sub AsRegistered(ByVal action As Action)
        ' The Finally block resets the flag even when an assertion inside the action fails, so
        ' later tests start unregistered.
        Registered = True
        Try
            action()
        Finally
            Registered = False
        End Try
    End Sub

    ''' <summary>Answers the program's save dialog with a file name and a filter.</summary>
    Private Shared Sub SaveAs(ByVal f As Form, ByVal fileName As String, ByVal filterIndex As Integer)
        ' Only plain ComboBox controls are taken, since the type must match exactly and subclasses
        ' are left out. The drop-down-list box is taken as the filter, so filterIndex 1 selects
        ' item 0, and any other box receives the file name.
        For Each c As ComboBox In AllControls(f).OfType(Of ComboBox).Where(Function(b) b.GetType() Is GetType(ComboBox))
            If c.DropDownStyle = ComboBoxStyle.DropDownList Then c.SelectedIndex = filterIndex - 1 Else c.Text = fileName
        Next
        Answer(f, "Save")
    End Sub

    <Fact>
    Public Sub ViewMenuAndTabsFollowEachOther()
        ' Choosing one View item must select its tab and uncheck the other item, so the checks run
        ' in both directions.
        MakeGraph()
        Run(Sub()
                Click(m, "MenuViewStatisticalOutput_Click")
                Assert.Equal(1, m.TabControl.SelectedIndex)
                Assert.True(m.MenuViewStatisticalOutput.Checked And Not m.MenuViewInteractionGraph.Checked)
                Click(m, "MenuViewInteractionGraph_Click")
                Assert.Equal(0, m.TabControl.SelectedIndex)
                Assert.True(m.MenuViewInteractionGraph.Checked And Not m.MenuViewStatisticalOutput.Checked)
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryTreeNodeOpensItsPanel()
        ' Several paths share one panel, such as PanelFont for five font nodes, so each entry is
        ' checked on its own after its node is selected.
        Dim panels As New Dictionary(Of String, String) From {
            {"Interaction Graph", "PanelEmpty"}, {"Interaction Graph\Background Color", "PanelColor"}, {"Interaction Graph\Border", "PanelBorder"}, {"Interaction Graph\Size", "PanelSize"},
            {"Chart Area\Background Color", "PanelColor"}, {"Chart Area\Border", "PanelBorder"},
            {"Interaction Lines\Antialiasing", "PanelAntialiasing"}, {"Interaction Lines\Color", "PanelInteractionLineColor"}, {"Interaction Lines\Style", "PanelInteractionLineStyle"},
            {"Legend\Item Font", "PanelFont"}, {"Legend\Item Text", "PanelLegendItemText"}, {"Legend\Title Font", "PanelFont"}, {"Legend\Title Text", "PanelText"}, {"Legend\Visibility", "PanelVisibility"},
            {"Title\Font", "PanelFont"}, {"Title\Text", "PanelText"}, {"Title\Visibility", "PanelVisibility"},
            {"X-Axis\Caption Visibility", "PanelVisibility"}, {"X-Axis\Font", "PanelFont"}, {"X-Axis\Scale", "PanelScale"}, {"X-Axis\Scale Font", "PanelFont"}, {"X-Axis\Text", "PanelText"},
            {"Y-Axis\Caption Visibility", "PanelVisibility"}, {"Y-Axis\Font", "PanelFont"}, {"Y-Axis\Scale", "PanelScale"}, {"Y-Axis\Scale Font", "PanelFont"}, {"Y-Axis\Text", "PanelText"}}
        MakeGraph()
        Run(Sub()
                For Each p In panels
                    SelectNode(p.Key)
                    Assert.True(CType(Member(m, p.Value), Panel).Visible, p.Key)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub EachApplyChangesItsObjectAndRedrawsTheGraph()
        MakeGraph()
        Run(Sub()
                ' Clicking lblColor3 picks its BackColor as the new color, and the check compares
                ' the graph background with that label.
                Applies("Interaction Graph\Background Color", Sub() Click(m, "lblColor_Click", m.lblColor3), "btnApplyColor_Click", Function() m.iGraph.BackColor = m.lblColor3.BackColor)
                ' The border flag is set to the opposite of its current value, so the check proves
                ' Apply changed it whatever the starting state.
                Dim border As Boolean = Not m.chartArea.Border
                Applies("Chart Area\Border", Sub() m.chkBorder.Checked = border, "btnApplyBorder_Click", Function() m.chartArea.Border = border)
                Applies("Legend\Visibility", Sub() m.chkVisibility.Checked = False, "btnApplyVisibility_Click", Function() m.legend.Visible = False)
                Applies("Interaction Graph\Size", Sub()
                                                      m.txtWidth.Text = "600"
                                                      m.txtHeight.Text = "450"
                                                  End Sub, "btnApplySize_Click", Function() m.iGraph.Size = New SizeF(600, 450) And m.Graph.Width = 600)
                Applies("Interaction Lines\Antialiasing", Sub() m.chkAntialias.Checked = False, "btnApplyAntialiasing_Click", Function() m.lines.AntiAlias = False)
                Applies("Interaction Lines\Color", Sub()
                                                       m.cboILColor.SelectedIndex = 1
                                                       Click(m, "lblILColor_Click", m.lblILColor0)
                                                   End Sub, "btnApplyILColor_Click", Function() m.lines.LineColor(1) = m.lblILColor0.BackColor)
                Applies("Interaction Lines\Style", Sub()
                                                       m.cboILStyle.SelectedIndex = 2
                                                       Click(m, "lblILStyle_Click", m.lblILStyle3)
                                                       m.cboILWidth.SelectedIndex = 5
                                                   End Sub, "btnApplyILStyle_Click", Function() m.lines.LineStyle(2) = 3 And m.lines.LineWidth(2) = 6)
                Applies("Legend\Item Text", Sub()
                                                m.cboLegendItemText.SelectedIndex = 1
                                                m.txtLegendItemText.Text = "medium"
                                            End Sub, "btnApplyLegendItemText_Click", Function() m.legend(1) = "medium")
                Applies("Title\Text", Sub() m.txtText.Text = "My graph", "btnApplyText_Click", Function() m.title.Text = "My graph")
                Applies("X-Axis\Font", Sub()
                                           ' Font size index 5 is expected to mean 12 points.
                                           m.cboFontSize.SelectedIndex = 5
                                           m.chkFontItalic.Checked = True
                                       End Sub, "btnApplyFont_Click", Function() m.xAxis.Font.Size = 12 And m.xAxis.Font.Italic)
                Applies("Y-Axis\Scale", Sub()
                                            m.txtScaleMin.Text = "0"
                                            m.txtScaleMax.Text = "50"
                                            m.txtScaleIncrement.Text = "10"
                                            ' All four scale entries must be stored, including one
                                            ' decimal place.
                                            m.txtScaleNumberOfDecimals.Text = "1"
                                        End Sub, "btnApplyScale_Click", Function() m.yAxis.ScaleMin = 0 And m.yAxis.ScaleMax = 50 And m.yAxis.ScaleIncrement = 10 And m.yAxis.ScaleNumberOfDecimals = 1)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachLineIsDrawnOverItsOwnRangeWhateverTheLinesBeforeIt()
        MakeGraph()
        Dim green As New List(Of Double)
        Dim blue As Integer = 0
        Run(Sub()
                ' Antialiasing is turned off because blended edge pixels would not match
                ' Color.Green or Color.Blue exactly in the pixel count below.
                m.lines.AntiAlias = False
                ' line 0 lies wholly below the y scale, line 1 runs from x 4 to 6, and line 2 comes
                ' inside the y scale only beyond the x scale
                Dim ends(,) As Double = {{0, 10, -20, -10}, {4, 6, 20, 30}, {0, 20, -40, 10}}
                For i As Integer = 0 To 2
                    ' The default member of m.lines takes the first value of each row, and XMax,
                    ' YMin and YMax take the rest.
                    m.lines(i) = ends(i, 0) : m.lines.XMax(i) = ends(i, 1) : m.lines.YMin(i) = ends(i, 2) : m.lines.YMax(i) = ends(i, 3)
                Next
                For Each axis As String In {"X-Axis", "Y-Axis"}
                    SelectNode(axis & "\Scale")
                    m.txtScaleMin.Text = "0"
                    m.txtScaleMax.Text = If(axis = "X-Axis", "10", "50")
                    m.txtScaleIncrement.Text = "2"
                    Click(m, "btnApplyScale_Click")
                Next
                Dim image As Bitmap = m.Graph.Image
                ' Both loops begin one pixel inside the chart area and stop one pixel short of its
                ' far edge, so the border pixels are not counted.
                For px As Integer = m.chartArea.X + 1 To m.chartArea.X + m.chartArea.Size.Width - 1
                    For py As Integer = m.chartArea.Y + 1 To m.chartArea.Y + m.chartArea.Size.Height - 1
                        Dim c As Integer = image.GetPixel(px, py).ToArgb()
                        ' Each green pixel is mapped back to an x value: a pixel halfway between
                        ' ScaleMinLoc and ScaleMaxLoc gives 10 times 0.5, which is 5.
                        If c = Color.Green.ToArgb() Then green.Add(10 * (px - m.xAxis.ScaleMinLoc) / (m.xAxis.ScaleMaxLoc - m.xAxis.ScaleMinLoc))
                        If c = Color.Blue.ToArgb() Then blue += 1
                    Next
                Next
            End Sub)
        ' Blue must not appear at all, and the green pixels must span about x 4 to 6, so the line
        ' is clipped to its own range and is not shifted by the lines drawn before it.
        Assert.Equal(0, blue)
        Assert.NotEmpty(green)
        Assert.InRange(green.Min(), 3.8, 4.2)
        Assert.InRange(green.Max(), 5.8, 6.2)
    End Sub

    Private Shared Sub Applies(ByVal path As String, ByVal change As Action, ByVal handler As String, ByVal check As Func(Of Boolean))
        SelectNode(path)
        change()
        ' The Apply button's member name is the handler name without _Click, so
        ' btnApplyScale_Click leads to btnApplyScale.
        Dim apply As Button = Member(m, handler.Replace("_Click", ""))
        Assert.True(apply.Enabled, path)
        Dim before As Image = m.Graph.Image
        ' modified is cleared first so that the later check proves this Apply set it.
        SetField(m, "modified", False)
        Click(m, handler)
        Assert.True(check(), path)
        ' A new Image object is expected after Apply, which shows that the graph was redrawn and
        ' not edited in place.
        Assert.NotSame(before, m.Graph.Image)
        Assert.True(Field(m, "modified"), path)
        ' After applying, the button must be disabled until the panel is changed again.
        Assert.False(apply.Enabled, path)
    End Sub

    <Fact>
    Public Sub ScaleEntriesAreFilteredAndABadScaleIsRefused()
        MakeGraph()
        Dim before() As Object = Nothing
        Dim titles = RunModal(Sub()
                                  SelectNode("Y-Axis\Scale")
                                  before = {m.yAxis.ScaleMin, m.yAxis.ScaleMax, m.yAxis.ScaleIncrement}
                                  ' A maximum equal to the minimum must be refused with one
                                  ' message titled Scale, and all three scale values must stay as
                                  ' they were.
                                  m.txtScaleMax.Text = m.txtScaleMin.Text
                                  Click(m, "btnApplyScale_Click")
                              End Sub, Sub(f) Answer(f, "OK"))
        Assert.Equal(New String() {"Scale"}, titles.ToArray())
        Assert.Equal(before, New Object() {m.yAxis.ScaleMin, m.yAxis.ScaleMax, m.yAxis.ScaleIncrement})
        Run(Sub()
                m.txtScaleMin.Text = "-"
                Dim validating As New CancelEventArgs
                CallPrivate(m, "Scale_Validating", m.txtScaleMin, validating)
                Assert.True(validating.Cancel)
                ' After a cancelled validation, the text box must show the stored ScaleMin again.
                Assert.Equal(CStr(m.yAxis.ScaleMin), m.txtScaleMin.Text)
                m.txtScaleMax.Text = "5"
                ' With the caret after "5", a minus sign and the letter a are blocked and the
                ' decimal point is let through; the number-of-decimals box blocks the point.
                m.txtScaleMax.SelectionStart = 1
                For Each key As Char In "-a."
                    Dim press As New KeyPressEventArgs(key)
                    CallPrivate(m, "Scale_KeyPress", m.txtScaleMax, press)
                    Assert.Equal(key <> "."c, press.Handled)
                Next
                Dim decimals As New KeyPressEventArgs("."c)
                CallPrivate(m, "txtScaleNumberOfDecimals_KeyPress", m.txtScaleNumberOfDecimals, decimals)
                Assert.True(decimals.Handled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ASizeThatIsNotAWholeNumberIsRefused()
        MakeGraph()
        Dim validating As New CancelEventArgs
        Dim titles = RunModal(Sub()
                                  SelectNode("Interaction Graph\Size")
                                  m.txtWidth.Text = "12.5"
                                  CallPrivate(m, "Size_Validating", m.txtWidth, validating)
                              End Sub, Sub(f) Answer(f, "OK"))
        Assert.Equal(New String() {"Graph Size"}, titles.ToArray())
        Assert.True(validating.Cancel)
        ' Width 12.5 is refused with a Graph Size message, and the box goes back to the current
        ' whole-number width.
        Assert.Equal(CStr(m.iGraph.Size.Width), m.txtWidth.Text)
    End Sub

    <Fact>
    Public Sub EditCommandsWorkOnTheFocusedTextBoxAndTheOutputIsKeptFromUnregisteredUsers()
        MakeGraph()
        Run(Sub()
                SelectNode("Title\Text")
                ' TextBox_Enter is called directly so that txtText becomes the box the Edit menu
                ' acts on.
                CallPrivate(m, "TextBox_Enter", m.txtText, EventArgs.Empty)
                m.txtText.Text = "hello world"
                ' Worked trace: copy "world", paste it over "hello" to get "world world", delete
                ' "world " to get "world", cut "orl" to get "wd", then paste "orl" at position 1
                ' to get "world" again.
                m.txtText.Select(6, 5)
                Click(m, "MenuEditCopy_Click")
                m.txtText.Select(0, 5)
                Click(m, "MenuEditPaste_Click")
                Assert.Equal("world world", m.txtText.Text)
                m.txtText.Select(0, 6)
                Click(m, "MenuEditDelete_Click")
                Assert.Equal("world", m.txtText.Text)
                m.txtText.Select(1, 3)
                Click(m, "MenuEditCut_Click")
                Assert.Equal("wd", m.txtText.Text)
                m.txtText.Select(1, 0)
                Click(m, "MenuEditPaste_Click")
                Assert.Equal("world", m.txtText.Text)
                ' a picture on the clipboard is not pasted and leaves the selection
                Clipboard.SetDataObject(New Bitmap(4, 4), False)
                m.txtText.Select(0, 2)
                Click(m, "MenuEditPaste_Click")
                Assert.Equal("world", m.txtText.Text)

                Dim press As New KeyPressEventArgs("c"c)
                ' A key typed in the statistical output is blocked for unregistered users and let
                ' through inside AsRegistered.
                CallPrivate(m, "txtStatisticalOutput_KeyPress", m.txtStatisticalOutput, press)
                Assert.True(press.Handled)
                AsRegistered(Sub()
                                 press = New KeyPressEventArgs("c"c)
                                 CallPrivate(m, "txtStatisticalOutput_KeyPress", m.txtStatisticalOutput, press)
                                 Assert.False(press.Handled)
                             End Sub)
            End Sub)
    End Sub

    <Theory>
    <InlineData("MenuFileSave_Click", "Save Graph Canvas")>
    <InlineData("MenuFileOpen_Click", "Open Graph Canvas")>
    <InlineData("MenuFileExportGraph_Click", "Export Graph")>
    <InlineData("MenuFilePrintStatisticalOutput_Click", "Print Statistical Output")>
    Public Sub UnregisteredUsersGetTheMessageAndTheRegistrationForm(ByVal handler As String, ByVal title As String)
        MakeGraph()
        ' modified is cleared so that the expected titles are only the menu's message and then the
        ' registration form.
        Run(Sub() SetField(m, "modified", False))
        ' The registration form is closed and every other window is answered with OK, so each run
        ' sees both windows in order.
        Dim titles = RunModal(Sub() Click(m, handler), Sub(f) If TypeOf f Is frmRegistrationCode Then f.Close() Else Answer(f, "OK"))
        Assert.Equal(New String() {title, "Interaction! - Registration Code"}, titles.ToArray())
    End Sub

    <Fact>
    Public Sub RegisteredUsersSaveAGraphCanvasAndOpenItAgain()
        MakeGraph()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".igc")
        Dim report As String = m.txtStatisticalOutput.Text
        AsRegistered(Sub()
                         ' Filter 1 is chosen in the save dialog, and the canvas is written to a
                         ' unique temporary file.
                         RunModal(Sub() Click(m, "MenuFileSave_Click"), Sub(f) SaveAs(f, file, 1))
                         Run(Sub()
                                 m.title.Text = "changed"
                                 m.legend(0) = "changed"
                                 m.txtStatisticalOutput.Text = ""
                                 ' Title, legend and output are changed after saving, so the
                                 ' checks below prove that FileOpenGraph read them back from the
                                 ' file.
                                 SetField(m, "modified", False)
                                 CallPrivate(m, "FileOpenGraph", 1, file)
                             End Sub)
                     End Sub)
        Assert.Equal("Title", m.title.Text)
        Assert.Equal("Mean - 1 SD", m.legend(0))
        Assert.Equal(3, m.lines.LineCount)
        Assert.Equal(report, m.txtStatisticalOutput.Text)
        ' a canvas that holds an object of any other type is refused
        Dim list As ArrayList
        Using s As New IO.FileStream(file, IO.FileMode.Open)
            ' The saved canvas is read back as an ArrayList with BinaryFormatter, and one Version
            ' object is appended before it is written again.
            list = New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(s)
        End Using
        list.Add(New Version(1, 0))
        Using s As New IO.FileStream(file, IO.FileMode.Create)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, list)
        End Using
        Dim titles As List(Of String) = Nothing
        AsRegistered(Sub() titles = RunModal(Sub() CallPrivate(m, "FileOpenGraph", 1, file), Sub(f) Answer(f, "OK")))
        ' The extra object must make opening fail with one message titled Open Graph Canvas.
        Assert.Equal(New String() {"Open Graph Canvas"}, titles.ToArray())
    End Sub

    <Fact>
    Public Sub RegisteredUsersExportTheGraphAsBitmapAndJpeg()
        MakeGraph()
        Dim bmp As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".bmp")
        Dim jpg As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".jpg")
        AsRegistered(Sub()
                         RunModal(Sub() Click(m, "MenuFileExportGraph_Click"), Sub(f) SaveAs(f, bmp, 1))
                         ' Filter 1 gives a bitmap and filter 3 gives a JPEG, and both exported
                         ' images must match the graph image in size.
                         RunModal(Sub() Click(m, "MenuFileExportGraph_Click"), Sub(f) SaveAs(f, jpg, 3))
                     End Sub)
        For Each file As String In {bmp, jpg}
            Using exported As Image = Image.FromFile(file)
                Assert.Equal(m.Graph.Image.Size, exported.Size)
            End Using
        Next
        ' A JPEG file starts with the bytes FF D8, so this checks that the .jpg was written as
        ' JPEG.
        Assert.Equal(New Byte() {&HFF, &HD8}, IO.File.ReadAllBytes(jpg).Take(2).ToArray())
    End Sub

    <Fact>
    Public Sub RegisteredUsersPrintTheWholeReport()
        MakeGraph()
        Dim pages As Integer = 0
        Dim counter As Printing.PrintPageEventHandler = Sub(s, e) pages += 1
        AsRegistered(Sub()
                         Run(Sub()
                                 ' PreviewPrintController renders the pages without sending them
                                 ' to a printer, and the counter adds one for each PrintPage
                                 ' event.
                                 m.PrintDocument.PrintController = New Printing.PreviewPrintController
                                 AddHandler m.PrintDocument.PrintPage, counter
                             End Sub)
                         RunModal(Sub() Click(m, "MenuFilePrintStatisticalOutput_Click"), Sub(f) Answer(f, "OK"))
                         Run(Sub() RemoveHandler m.PrintDocument.PrintPage, counter)
                     End Sub)
        Assert.True(pages > 1)
        ' More than one page is expected, and printPosition must be back at 0 afterward, so a
        ' later print starts from the start of the report.
        Assert.Equal(0, Field(m, "printPosition"))
    End Sub

    <Fact>
    Public Sub HelpMenuShowsOnlineHelpTheAboutBoxAndTheRegistrationForm()
        Dim about As Form = Nothing
        Assert.Equal(New String() {"Online Help"}, RunModal(Sub() Click(m, "MenuHelpOnlineHelp_Click"), Sub(f) Answer(f, "OK")).ToArray())
        RunModal(Sub() Click(m, "MenuHelpAbout_Click"), Sub(f)
                                                            about = f
                                                            ' Any key press, here x, must close the About box.
                                                            CallPrivate(f, "frmAbout_KeyPress", f, New KeyPressEventArgs("x"c))
                                                        End Sub)
        Assert.IsType(Of frmAbout)(about)
        Assert.False(about.Visible)
        Assert.Equal(New String() {"Interaction! - Registration Code"}, RunModal(Sub() Click(m, "MenuHelpRegisterNow_Click"), Sub(f) f.Close()).ToArray())
    End Sub

    <Fact>
    Public Sub RegistrationCodeNeedsFourFullBoxesAndAWrongCodeIsCounted()
        Dim r As frmRegistrationCode = Nothing
        Run(Sub()
                r = New frmRegistrationCode
                r.Show()
                ' OK stays disabled until all four boxes hold text.
                r.txtRegCode1.Text = "ABCDEF"
                r.txtRegCode2.Text = "ABCDEF"
                r.txtRegCode3.Text = "ABCDEF"
                Assert.False(r.btnOK.Enabled)
                r.txtRegCode4.Text = "ABCDEF"
                Assert.True(r.btnOK.Enabled)
            End Sub)
        Assert.Equal(New String() {"Registration"}, RunModal(Sub() Click(r, "btnOK_Click"), Sub(f) Answer(f, "OK")).ToArray())
        ' ABCDEF in each box must be rejected with one Registration message, counted once, the
        ' boxes cleared and Registered left False.
        Assert.Equal(1, Field(r, "RegistrationAttempts"))
        Assert.Equal("", r.txtRegCode1.Text)
        Assert.False(Registered)
        Run(Sub()
                ' Pressing OK again with empty boxes, outside RunModal, must not raise the attempt
                ' count, which stays at 1.
                Click(r, "btnOK_Click")
                r.Dispose()
            End Sub)
        Assert.Equal(1, Field(r, "RegistrationAttempts"))
    End Sub

    <Fact>
    Public Sub ClosingAModifiedGraphAsksFirst()
        Dim keep As New CancelEventArgs
        Run(Sub()
                If Not m.Visible Then m.Show()
                ' modified is set so that closing the form asks first.
                SetField(m, "modified", True)
            End Sub)
        Assert.Equal(New String() {"Exit"}, RunModal(Sub() Click(m, "MenuFileExit_Click"), Sub(f) Answer(f, "No")).ToArray())
        ' Answering No to the Exit question must keep the form open; through frmMain_Closing, No
        ' must set Cancel.
        Assert.True(m.Visible)
        Assert.Equal(New String() {"Exit"}, RunModal(Sub() CallPrivate(m, "frmMain_Closing", m, keep), Sub(f) Answer(f, "No")).ToArray())
        Assert.True(keep.Cancel)
        Dim leave As New CancelEventArgs
        ' Answering Yes lets the form close without cancelling, and the shared Var is expected to
        ' be Nothing afterward.
        RunModal(Sub() CallPrivate(m, "frmMain_Closing", m, leave), Sub(f) Answer(f, "Yes"))
        Assert.False(leave.Cancel)
        Assert.Null(Var)
    End Sub
End Class
