' Lets the user change how the interaction graph looks through a tree of graph elements, with one
' editing panel per kind of setting. Choosing a tree node hides every panel, fills the matching
' one from the current values of iGraph, chartArea, lines, legend, title, xAxis or yAxis, and
' disables its Apply button. Edits to the panel's controls enable Apply again. Apply writes the
' values back and calls GraphChanged to redraw the graph and mark it modified. Several panels
' serve more than one node, so their Apply handlers read Tree.SelectedNode.FullPath again to find
' the object they edit. The Edit* methods work on whichever text box currentTextBox holds.
Option Explicit On 

Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Tree Node Selection"
    Private Sub TreeNodeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        HidePanels()

        ' Each case matches the full path of a leaf node. Any other path, such as a parent node,
        ' matches no case and leaves only PanelEmpty showing after HidePanels.
        Select Case Tree.SelectedNode.FullPath
            ' Load interaction graph panel for background color
            Case "Interaction Graph\Background Color"
                lblTitleColor.Text = "Background Color"
                lblColorText.Text = "Current"
                lblColorCurrent.BackColor = iGraph.BackColor
                ' Apply is disabled only after the panel's controls are filled, since filling them
                ' can raise their change handlers, which enable Apply.
                btnApplyColor.Enabled = False
                PanelEmpty.Visible = False
                PanelColor.Visible = True
            ' Load interaction graph panel for border
            Case "Interaction Graph\Border"
                chkBorder.Text = "Draw a border around the interaction graph"
                ' Setting Checked raises Checkbox_CheckedChanged and enables Apply, which is why
                ' Apply is disabled on the following lines.
                If iGraph.Border Then
                    chkBorder.Checked = True
                Else
                    chkBorder.Checked = False
                End If
                btnApplyBorder.Enabled = False
                PanelEmpty.Visible = False
                PanelBorder.Visible = True
            ' Load interaction graph panel for size
            Case "Interaction Graph\Size"
                ' These assignments raise Size_TextChanged, so btnApplySize is disabled only
                ' afterwards.
                txtHeight.Text = CType(iGraph.Size.Height, String)
                txtWidth.Text = CType(iGraph.Size.Width, String)
                btnApplySize.Enabled = False
                PanelEmpty.Visible = False
                PanelSize.Visible = True
            ' Load chart area panel for background color
            Case "Chart Area\Background Color"
                lblTitleColor.Text = "Background Color"
                lblColorText.Text = "Current"
                lblColorCurrent.BackColor = chartArea.BackColor
                btnApplyColor.Enabled = False
                PanelEmpty.Visible = False
                PanelColor.Visible = True
            ' Load chart area panel for border
            Case "Chart Area\Border"
                chkBorder.Text = "Draw a border around the chart area"
                If chartArea.Border Then
                    chkBorder.Checked = True
                Else
                    chkBorder.Checked = False
                End If
                btnApplyBorder.Enabled = False
                PanelEmpty.Visible = False
                PanelBorder.Visible = True
            Case "Interaction Lines\Antialiasing"
                If lines.AntiAlias Then
                    chkAntialias.Checked = True
                Else
                    chkAntialias.Checked = False
                End If
                btnApplyAntialiasing.Enabled = False
                PanelEmpty.Visible = False
                PanelAntialiasing.Visible = True
            Case "Interaction Lines\Color"
                ' The line images are rebuilt from the current colors, styles and legend texts
                ' before the combo items are loaded.
                PopulateImageListInteractionLines()
                LoadILColorItems()
                lblColorCurrentText.Text = "Current"
                ' Reads the line whose index LoadILColorItems leaves selected in cboILColor, so
                ' the swatch shows that line's color.
                lblILColorCurrent.BackColor = lines.LineColor(cboILColor.SelectedIndex)
                PanelEmpty.Visible = False
                PanelInteractionLineColor.Visible = True
            Case "Interaction Lines\Style"
                PopulateImageListInteractionLines()
                LoadILStyleItems()
                ' SetupILStylePanel runs after the style items are loaded and fills the panel for
                ' the selected line.
                SetupILStylePanel()
                lblILStyleCurrentText.Text = "Current"
                PanelEmpty.Visible = False
                PanelInteractionLineStyle.Visible = True
            Case "Legend\Item Font"
                ' Every font node runs the same three steps. btnApplyFont_Click later uses the
                ' selected path to choose which font to set.
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "Legend\Item Text"
                PopulateImageListInteractionLines()
                LoadLegendItems()
                ' legend.Item is indexed by the combo's selected index, so the item text shown
                ' matches the selected line.
                txtLegendItemText.Text = CType(legend.Item(cboLegendItemText.SelectedIndex), String)
                btnApplyLegendItemText.Enabled = False
                PanelEmpty.Visible = False
                PanelLegendItemText.Visible = True
                ' Focus and SelectAll let the user type over the old text at once. Entering the
                ' box also goes through TextBox_Enter.
                txtLegendItemText.Focus()
                txtLegendItemText.SelectAll()
            Case "Legend\Title Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "Legend\Title Text"
                lblText.Text = "Legend Title Text"
                txtText.Text = legend.TitleText
                btnApplyText.Enabled = False
                PanelEmpty.Visible = False
                PanelText.Visible = True
                txtText.Focus()
                txtText.SelectAll()
            Case "Legend\Visibility"
                lblVisibility.Text = "Legend Visibility"
                chkVisibility.Text = "Show graph legend"
                If legend.Visible Then
                    chkVisibility.Checked = True
                Else
                    chkVisibility.Checked = False
                End If
                btnApplyVisibility.Enabled = False
                PanelEmpty.Visible = False
                PanelVisibility.Visible = True
            Case "Title\Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "Title\Text"
                lblText.Text = "Graph Title Text"
                txtText.Text = title.Text
                btnApplyText.Enabled = False
                PanelEmpty.Visible = False
                PanelText.Visible = True
                txtText.Focus()
                txtText.SelectAll()
            Case "Title\Visibility"
                lblVisibility.Text = "Title Visibility"
                chkVisibility.Text = "Show graph title"
                If title.Visible Then
                    chkVisibility.Checked = True
                Else
                    chkVisibility.Checked = False
                End If
                btnApplyVisibility.Enabled = False
                PanelEmpty.Visible = False
                PanelVisibility.Visible = True
            Case "X-Axis\Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "X-Axis\Scale"
                lblScale.Text = "X-Axis Scale"
                ' All four scale values are shown as text. Scale_Validating and
                ' btnApplyScale_Click parse them again.
                txtScaleMax.Text = CType(xAxis.ScaleMax, String)
                txtScaleMin.Text = CType(xAxis.ScaleMin, String)
                txtScaleIncrement.Text = CType(xAxis.ScaleIncrement, String)
                txtScaleNumberOfDecimals.Text = CType(xAxis.ScaleNumberOfDecimals, String)
                btnApplyScale.Enabled = False
                PanelEmpty.Visible = False
                PanelScale.Visible = True
                txtScaleMax.Focus()
                txtScaleMax.SelectAll()
            Case "X-Axis\Scale Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "X-Axis\Text"
                lblText.Text = "X-Axis Title Text"
                txtText.Text = xAxis.Text
                btnApplyText.Enabled = False
                PanelEmpty.Visible = False
                PanelText.Visible = True
                txtText.Focus()
                txtText.SelectAll()
            Case "X-Axis\Caption Visibility"
                lblVisibility.Text = "X-Axis Caption Visibility"
                chkVisibility.Text = "Show X-axis caption"
                If xAxis.Visible Then
                    chkVisibility.Checked = True
                Else
                    chkVisibility.Checked = False
                End If
                btnApplyVisibility.Enabled = False
                PanelEmpty.Visible = False
                PanelVisibility.Visible = True
            Case "Y-Axis\Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "Y-Axis\Scale"
                lblScale.Text = "Y-Axis Scale"
                txtScaleMax.Text = CType(yAxis.ScaleMax, String)
                txtScaleMin.Text = CType(yAxis.ScaleMin, String)
                txtScaleIncrement.Text = CType(yAxis.ScaleIncrement, String)
                txtScaleNumberOfDecimals.Text = CType(yAxis.ScaleNumberOfDecimals, String)
                btnApplyScale.Enabled = False
                PanelEmpty.Visible = False
                PanelScale.Visible = True
                txtScaleMax.Focus()
                txtScaleMax.SelectAll()
            Case "Y-Axis\Scale Font"
                PopulateImageListFonts()
                LoadFonts()
                SetupFontPanel()
                PanelEmpty.Visible = False
                PanelFont.Visible = True
            Case "Y-Axis\Text"
                lblText.Text = "Y-Axis Title Text"
                txtText.Text = yAxis.Text
                btnApplyText.Enabled = False
                PanelEmpty.Visible = False
                PanelText.Visible = True
                txtText.Focus()
                txtText.SelectAll()
            Case "Y-Axis\Caption Visibility"
                lblVisibility.Text = "Y-Axis Caption Visibility"
                chkVisibility.Text = "Show Y-axis caption"
                If yAxis.Visible Then
                    chkVisibility.Checked = True
                Else
                    chkVisibility.Checked = False
                End If
                btnApplyVisibility.Enabled = False
                PanelEmpty.Visible = False
                PanelVisibility.Visible = True
        End Select
    End Sub
#End Region

#Region "Custom Functions"
    ''' <summary>
    ''' Going back to the parent node raises AfterSelect again. TreeNodeSelect then finds no
    ''' matching case for the parent path, so the panel is left without applying its pending edits.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelILColor.Click, btnCancelScale.Click, btnCancelLegendItemText.Click, btnCancelILStyle.Click, btnCancelAntialiasing.Click, btnCancelSize.Click, btnCancelBorder.Click, btnColorCancel.Click, btnCancelText.Click, btnCancelVisibility.Click, btnCancelFont.Click
        HidePanels()
        Tree.SelectedNode = Tree.SelectedNode.Parent
    End Sub

    ''' <summary>
    ''' Shows PanelEmpty and hides every editing panel, so that at most one editing panel is visible
    ''' once TreeNodeSelect shows its own.
    ''' </summary>
    Private Sub HidePanels()
        PanelColor.Visible = False
        PanelBorder.Visible = False
        PanelSize.Visible = False
        PanelAntialiasing.Visible = False
        PanelInteractionLineColor.Visible = False
        PanelInteractionLineStyle.Visible = False
        PanelFont.Visible = False
        PanelVisibility.Visible = False
        PanelText.Visible = False
        PanelLegendItemText.Visible = False
        PanelScale.Visible = False
        PanelEmpty.Visible = True
    End Sub

    ''' <summary>
    ''' Puts every panel at the same spot just below the tree. They overlap, so which one is seen
    ''' depends only on the Visible flags set by HidePanels and TreeNodeSelect.
    ''' </summary>
    Private Sub MovePanels()
        PanelColor.Top = Tree.Height
        PanelBorder.Top = Tree.Height
        PanelSize.Top = Tree.Height
        PanelAntialiasing.Top = Tree.Height
        PanelInteractionLineColor.Top = Tree.Height
        PanelInteractionLineStyle.Top = Tree.Height
        PanelFont.Top = Tree.Height
        PanelVisibility.Top = Tree.Height
        PanelText.Top = Tree.Height
        PanelLegendItemText.Top = Tree.Height
        PanelScale.Top = Tree.Height
        PanelEmpty.Top = Tree.Height

        PanelColor.Left = 0
        PanelBorder.Left = 0
        PanelSize.Left = 0
        PanelAntialiasing.Left = 0
        PanelInteractionLineColor.Left = 0
        PanelInteractionLineStyle.Left = 0
        PanelFont.Left = 0
        PanelVisibility.Left = 0
        PanelText.Left = 0
        PanelLegendItemText.Left = 0
        PanelScale.Left = 0
        PanelEmpty.Left = 0
    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard, then removes it through EditDelete. When no text box
    ''' has focus, currentTextBox is Nothing and nothing happens.
    ''' </summary>
    Private Sub EditCut()
        If Not IsNothing(currentTextBox) Then
            ' Passing False means the clipboard does not keep the text after the application
            ' exits.
            Clipboard.SetDataObject(currentTextBox.SelectedText, False)
            EditDelete()
        End If
    End Sub

    Private Sub EditCopy()
        If Not IsNothing(currentTextBox) Then
            Clipboard.SetDataObject(currentTextBox.SelectedText, False)
        End If
    End Sub

    Private Sub EditPaste()
        ' Only text is pasted; with anything else on the clipboard the box is left as it is.
        If Not IsNothing(currentTextBox) AndAlso Clipboard.GetDataObject.GetDataPresent(DataFormats.Text) Then
            Dim selectionStart As Integer

            ' Delete any selected text
            If currentTextBox.SelectionLength > 0 Then
                ' Replacing Text moves the caret, so the selection start is saved first and
                ' restored after the removal. The paste then goes in at that same spot.
                selectionStart = currentTextBox.SelectionStart
                currentTextBox.Text = currentTextBox.Text.Remove(currentTextBox.SelectionStart, currentTextBox.SelectionLength)
                currentTextBox.SelectionStart = selectionStart
            End If

            ' Paste text
            currentTextBox.Text = currentTextBox.Text.Insert(currentTextBox.SelectionStart, CType(Clipboard.GetDataObject.GetData(DataFormats.Text), String))
            ' The caret is moved to the end of the whole text, not to the end of the pasted part.
            ' In the example it ends at 6.
            currentTextBox.SelectionStart = currentTextBox.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Removes only the selected text. With no selection, or no current text box, the text stays as
    ''' it is.
    ''' </summary>
    Private Sub EditDelete()
        If Not IsNothing(currentTextBox) Then
            Dim selectionStart As Integer

            ' Delete any selected text
            If currentTextBox.SelectionLength > 0 Then
                selectionStart = currentTextBox.SelectionStart
                currentTextBox.Text = currentTextBox.Text.Remove(currentTextBox.SelectionStart, currentTextBox.SelectionLength)
                currentTextBox.SelectionStart = selectionStart
            End If
        End If
    End Sub

    ''' <summary>
    ''' sender is used late bound through its Name. Any change of Checked, including the ones
    ''' TreeNodeSelect makes when filling a panel, enables that checkbox's Apply button.
    ''' </summary>
    Private Sub Checkbox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAntialias.CheckedChanged, chkBorder.CheckedChanged, chkVisibility.CheckedChanged

        ' Enable the button
        Select Case sender.Name
            Case "chkBorder"
                btnApplyBorder.Enabled = True
            Case "chkAntialias"
                btnApplyAntialiasing.Enabled = True
            Case "chkVisibility"
                btnApplyVisibility.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Remembers the focused box for the Edit* methods. Every box except txtStatisticalOutput gets
    ''' SetCondition(2) and has its text selected. txtStatisticalOutput gets SetCondition(2) only
    ''' when Registered is set.
    ''' </summary>
    Private Sub TextBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScaleNumberOfDecimals.Enter, txtScaleIncrement.Enter, txtScaleMin.Enter, txtScaleMax.Enter, txtLegendItemText.Enter, txtHeight.Enter, txtWidth.Enter, txtText.Enter, txtStatisticalOutput.Enter
        currentTextBox = CType(sender, TextBox)

        If currentTextBox.Name <> "txtStatisticalOutput" Then
            SetCondition(2)
            sender.SelectAll()
        Else
            If Registered Then
                SetCondition(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing currentTextBox makes the Edit* methods do nothing until another box is entered.
    ''' </summary>
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScaleNumberOfDecimals.Leave, txtScaleIncrement.Leave, txtScaleMin.Leave, txtScaleMax.Leave, txtLegendItemText.Leave, txtHeight.Leave, txtWidth.Leave, txtText.Leave, txtStatisticalOutput.Leave
        SetCondition(1)
        currentTextBox = Nothing
    End Sub

    ''' <summary>
    ''' Only digits and control characters such as Backspace get through when typed. Text that
    ''' arrives another way is checked in Size_Validating.
    ''' </summary>
    Private Sub Size_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeight.KeyPress, txtWidth.KeyPress
        If Char.IsControl(e.KeyChar) = False And Char.IsDigit(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub Size_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtHeight.Validating, txtWidth.Validating
        ' Entries that are not whole numbers and out-of-range entries both restore the graph's
        ' current size for that box, while the size panel is open (the form also validates its
        ' boxes when it closes).
        If Not PanelSize.Visible Then Return
        ' TryParse only tests the text, and Convert.ToInt32 parses it again for the range check.
        ' For example, "50" parses but is below 100, "2500" is above 2000, and "abc" or an empty
        ' box fails the parse. All three restore the current size.
        If Integer.TryParse(CStr(sender.Text), Nothing) Then
            If Convert.ToInt32(sender.Text) < 100 Or Convert.ToInt32(sender.Text) > 2000 Then
                MsgBox("Please enter an integer between 100 and 2000.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Graph Size")

                If sender.Name = "txtHeight" Then
                    ' Restoring the text raises Size_TextChanged and enables Apply. Apply is
                    ' disabled again only after that.
                    txtHeight.Text = CType(iGraph.Size.Height, String)
                Else
                    txtWidth.Text = CType(iGraph.Size.Width, String)
                End If

                sender.SelectAll()
                btnApplySize.Enabled = False
                ' Cancelling keeps focus in the box until it holds an accepted value.
                e.Cancel = True
            End If
        Else
            MsgBox("Please enter an integer between 100 and 2000.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Graph Size")

            If sender.Name = "txtHeight" Then
                txtHeight.Text = CType(iGraph.Size.Height, String)
            Else
                txtWidth.Text = CType(iGraph.Size.Width, String)
            End If

            sender.SelectAll()
            btnApplySize.Enabled = False
            e.Cancel = True
        End If
    End Sub

    Private Sub Size_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.TextChanged, txtWidth.TextChanged
        ' Any change enables Apply, including the text restored by Size_Validating, which disables
        ' it again right after.
        btnApplySize.Enabled = True
    End Sub

    ''' <summary>
    ''' After an Apply: the graph is drawn again, counts as modified, and Apply waits for the next
    ''' change.
    ''' </summary>
    Private Sub GraphChanged(ByVal btnApply As Button)
        ' The graph is redrawn before Apply is disabled.
        DrawGraph()
        modified = True
        btnApply.Enabled = False
    End Sub

    Private Sub btnApplyColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyColor.Click
        ' Any node other than the interaction graph's background color is taken to be the chart
        ' area's.
        If Tree.SelectedNode.FullPath = "Interaction Graph\Background Color" Then
            ' lblColorCurrent.BackColor holds the color to apply. TreeNodeSelect sets it to the
            ' current color when the panel opens.
            iGraph.BackColor = lblColorCurrent.BackColor
        Else
            chartArea.BackColor = lblColorCurrent.BackColor
        End If
        ' Once applied, the shown color is the current one, so its caption goes back to "Current".
        lblColorText.Text = "Current"
        GraphChanged(btnApplyColor)
    End Sub

    Private Sub btnApplyBorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyBorder.Click
        ' Any node other than the interaction graph's border sets the chart area's border.
        If Tree.SelectedNode.FullPath = "Interaction Graph\Border" Then
            iGraph.Border = chkBorder.Checked
        Else
            chartArea.Border = chkBorder.Checked
        End If
        GraphChanged(btnApplyBorder)
    End Sub

    Private Sub btnApplyVisibility_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyVisibility.Click
        ' Only the four visibility nodes are handled. With any other selected path nothing is set,
        ' but the graph is still redrawn and marked modified.
        Select Case Tree.SelectedNode.FullPath
            Case "Legend\Visibility" : legend.Visible = chkVisibility.Checked
            Case "Title\Visibility" : title.Visible = chkVisibility.Checked
            Case "X-Axis\Caption Visibility" : xAxis.Visible = chkVisibility.Checked
            Case "Y-Axis\Caption Visibility" : yAxis.Visible = chkVisibility.Checked
        End Select
        GraphChanged(btnApplyVisibility)
    End Sub

    Private Sub btnApplySize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplySize.Click
        ' SizeF takes the width first. While the size panel was open, Size_Validating kept both
        ' boxes within 100 to 2000.
        iGraph.Size = New SizeF(CSng(txtWidth.Text), CSng(txtHeight.Text))
        GraphChanged(btnApplySize)
        'center the graph again
        ResizeForm()
    End Sub

    Private Sub btnApplyAntialiasing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyAntialiasing.Click
        ' The checkbox state is written to lines as it is, checked or not.
        lines.AntiAlias = chkAntialias.Checked
        GraphChanged(btnApplyAntialiasing)
    End Sub

    Private Sub btnApplyILColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyILColor.Click
        ' Changes only the line selected in cboILColor. The line images are then rebuilt and the
        ' combo repainted, so its entry shows the new color.
        lines.LineColor(cboILColor.SelectedIndex) = lblILColorCurrent.BackColor
        lblColorCurrentText.Text = "Current"
        GraphChanged(btnApplyILColor)
        PopulateImageListInteractionLines()
        cboILColor.Refresh()
    End Sub

    Private Sub cboILStyle_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILStyle.SelectedIndexChanged
        'show the style and width of the chosen line
        If cboILStyle.SelectedIndex > -1 Then
            SetupILStylePanel()
            lblILStyleCurrentText.Text = "Current"
        End If
    End Sub

    Private Sub btnApplyILStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyILStyle.Click
        ' lblILStyleCurrent.Tag holds the style code. PopulateImageListInteractionLines turns
        ' codes 0 to 4 into pen dash styles.
        lines.LineStyle(cboILStyle.SelectedIndex) = lblILStyleCurrent.Tag
        ' Widths start at 1, so combo index 0 gives width 1 and index 2 gives width 3.
        lines.LineWidth(cboILStyle.SelectedIndex) = cboILWidth.SelectedIndex + 1
        lblILStyleCurrentText.Text = "Current"
        GraphChanged(btnApplyILStyle)
        PopulateImageListInteractionLines()
        cboILStyle.Refresh()
    End Sub

    Private Sub cboLegendItemText_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLegendItemText.SelectedIndexChanged
        If cboLegendItemText.SelectedIndex > -1 Then
            ' Showing the chosen item's text raises txtLegendItemText_TextChanged, so Apply is
            ' disabled after the text is set.
            txtLegendItemText.Text = CType(legend.Item(cboLegendItemText.SelectedIndex), String)
            btnApplyLegendItemText.Enabled = False
        End If
    End Sub

    Private Sub txtLegendItemText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLegendItemText.TextChanged
        btnApplyLegendItemText.Enabled = True
    End Sub

    Private Sub btnApplyLegendItemText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyLegendItemText.Click
        legend.Item(cboLegendItemText.SelectedIndex) = txtLegendItemText.Text
        GraphChanged(btnApplyLegendItemText)
        ' Each line image includes its legend text, so the images are rebuilt and the combo
        ' repainted to show the new text.
        PopulateImageListInteractionLines()
        cboLegendItemText.Refresh()
    End Sub

    Private Sub txtText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtText.TextChanged
        btnApplyText.Enabled = True
    End Sub

    Private Sub btnApplyText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyText.Click
        ' Only the four text nodes are handled. txtText is shared by all of them.
        Select Case Tree.SelectedNode.FullPath
            Case "Legend\Title Text" : legend.TitleText = txtText.Text
            Case "Title\Text" : title.Text = txtText.Text
            Case "X-Axis\Text" : xAxis.Text = txtText.Text
            Case "Y-Axis\Text" : yAxis.Text = txtText.Text
        End Select
        GraphChanged(btnApplyText)
    End Sub

    Private Sub cboFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFont.SelectedIndexChanged, cboFontSize.SelectedIndexChanged
        'GetFont reads the choices from the Tags
        sender.Tag = sender.SelectedIndex
        btnApplyFont.Enabled = True
    End Sub

    Private Sub chkFont_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFontBold.CheckedChanged, chkFontItalic.CheckedChanged
        btnApplyFont.Enabled = True
    End Sub

    Private Sub btnApplyFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFont.Click
        ' GetFont is called only in the case that matches, and builds one font from the panel's
        ' current choices.
        Select Case Tree.SelectedNode.FullPath
            Case "Legend\Item Font" : legend.ItemFont = GetFont()
            Case "Legend\Title Font" : legend.TitleFont = GetFont()
            Case "Title\Font" : title.Font = GetFont()
            Case "X-Axis\Font" : xAxis.Font = GetFont()
            Case "X-Axis\Scale Font" : xAxis.ScaleFont = GetFont()
            Case "Y-Axis\Font" : yAxis.Font = GetFont()
            Case "Y-Axis\Scale Font" : yAxis.ScaleFont = GetFont()
        End Select
        GraphChanged(btnApplyFont)
    End Sub

    ''' <summary>
    ''' Any path other than the X-axis scale node returns yAxis. The scale handlers call this while
    ''' the scale panel is open, where the path is one of the two scale nodes.
    ''' </summary>
    Private Function ScaleAxis() As Axis
        If Tree.SelectedNode.FullPath = "X-Axis\Scale" Then
            Return xAxis
        Else
            Return yAxis
        End If
    End Function

    Private Sub Scale_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleMax.KeyPress, txtScaleMin.KeyPress, txtScaleIncrement.KeyPress
        ' Digits and control keys, one "." and one "-" in the first position.
        If Char.IsControl(e.KeyChar) = False And Char.IsDigit(e.KeyChar) = False Then
            If e.KeyChar = "." Then
                If sender.Text.IndexOf(".") <> -1 Then e.Handled = True
            ElseIf e.KeyChar = "-" Then
                If sender.Text.IndexOf("-") <> -1 Or sender.SelectionStart <> 0 Then e.Handled = True
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtScaleNumberOfDecimals_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScaleNumberOfDecimals.KeyPress
        ' Only digits, so the number of decimals cannot be typed as negative or fractional.
        If Char.IsControl(e.KeyChar) = False And Char.IsDigit(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    Private Sub Scale_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScaleMax.TextChanged, txtScaleMin.TextChanged, txtScaleIncrement.TextChanged, txtScaleNumberOfDecimals.TextChanged
        btnApplyScale.Enabled = True
    End Sub

    Private Sub Scale_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles txtScaleMax.Validating, txtScaleMin.Validating, txtScaleIncrement.Validating, txtScaleNumberOfDecimals.Validating
        ' An entry that is not a number is replaced by the axis's current value, while the scale
        ' panel is open (the form also validates its boxes when it closes).
        If PanelScale.Visible And Not IsNumeric(sender.Text) Then
            ' The restored value comes from whichever axis ScaleAxis picks for the selected node.
            Select Case sender.Name
                Case "txtScaleMax" : sender.Text = CType(ScaleAxis().ScaleMax, String)
                Case "txtScaleMin" : sender.Text = CType(ScaleAxis().ScaleMin, String)
                Case "txtScaleIncrement" : sender.Text = CType(ScaleAxis().ScaleIncrement, String)
                Case "txtScaleNumberOfDecimals" : sender.Text = CType(ScaleAxis().ScaleNumberOfDecimals, String)
            End Select
            sender.SelectAll()
            btnApplyScale.Enabled = False
            ' Cancelling keeps focus in the box. Apply is disabled after the restored text has
            ' raised Scale_TextChanged.
            e.Cancel = True
        End If
    End Sub

    Private Sub btnApplyScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyScale.Click
        ' DrawGraph divides the range by the increment, so an empty range or increment is refused.
        If Not (IsNumeric(txtScaleMax.Text) And IsNumeric(txtScaleMin.Text) And IsNumeric(txtScaleIncrement.Text) And IsNumeric(txtScaleNumberOfDecimals.Text)) OrElse CDbl(txtScaleMax.Text) <= CDbl(txtScaleMin.Text) OrElse CDbl(txtScaleIncrement.Text) <= 0 Then
            MsgBox("The scale maximum must be greater than the scale minimum, and the scale increment greater than 0.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Scale")
            Return
        End If
        ScaleAxis().ScaleMax = CDbl(txtScaleMax.Text)
        ScaleAxis().ScaleMin = CDbl(txtScaleMin.Text)
        ScaleAxis().ScaleIncrement = CDbl(txtScaleIncrement.Text)
        ' CInt rounds a fractional entry in the decimals box to a whole number.
        ScaleAxis().ScaleNumberOfDecimals = CInt(txtScaleNumberOfDecimals.Text)
        GraphChanged(btnApplyScale)
    End Sub

    ''' <summary>
    ''' Draws one image per line for the combo boxes: a line sample 24 pixels long, in the line's
    ''' color, width and dash style, followed by its legend text starting at x = 24. All images are
    ''' 120 pixels wide.
    ''' </summary>
    Private Sub PopulateImageListInteractionLines()
        Dim backgroundImage As Bitmap
        Dim lineGraphics As Graphics
        Dim linePen As Pen
        Dim textBrush As SolidBrush
        Dim textFont As Font
        Dim controlHeight As Integer
        Dim i As Integer

        Dim formGraphics As Graphics = Me.CreateGraphics
        ' The bitmap takes the form's resolution from formGraphics. This first bitmap only serves
        ' to measure the text.
        backgroundImage = New Bitmap(120, 20, formGraphics)
        lineGraphics = Graphics.FromImage(backgroundImage)
        linePen = New Pen(Color.Black, 3)
        textBrush = New SolidBrush(Color.Black)
        textFont = New Font("Tahoma", 8.25, FontStyle.Regular)
        ' The image height is the measured height of legend item 0 in this font. It is used for
        ' every line, so the legend must have at least one item.
        controlHeight = CType(lineGraphics.MeasureString(CType(legend.Item(0), String), textFont).Height, Integer)

        ' The list is cleared before the image size is set, so old images of a different size are
        ' not kept.
        ImageListInteractionLines.Images.Clear()
        ImageListInteractionLines.ImageSize = New Size(120, controlHeight)

        For i = 0 To lines.LineCount - 1
            ' Disposes the previous Graphics (on the first pass, the one used for measuring)
            ' before a new bitmap is drawn on.
            lineGraphics.Dispose()
            backgroundImage = New Bitmap(120, controlHeight, formGraphics)
            lineGraphics = Graphics.FromImage(backgroundImage)

            linePen.Color = lines.LineColor(i)
            linePen.Width = lines.LineWidth(i)

            ' The pen is shared across the loop, so a style code outside 0 to 4 keeps whatever
            ' dash style the pen had before.
            Select Case lines.LineStyle(i)
                Case 0
                    linePen.DashStyle = Drawing2D.DashStyle.Solid
                Case 1
                    linePen.DashStyle = Drawing2D.DashStyle.Dash
                Case 2
                    linePen.DashStyle = Drawing2D.DashStyle.Dot
                Case 3
                    linePen.DashStyle = Drawing2D.DashStyle.DashDot
                Case 4
                    linePen.DashStyle = Drawing2D.DashStyle.DashDotDot
            End Select

            ' The line is centred vertically. For example, height 14 and width 3 give (14 - 3) / 2
            ' = 5.5, which Convert.ToInt32 rounds to 6.
            lineGraphics.DrawLine(linePen, 0, Convert.ToInt32((controlHeight - linePen.Width) / 2), 23, Convert.ToInt32((controlHeight - linePen.Width) / 2))
            lineGraphics.DrawString(CType(legend.Item(i), String), textFont, textBrush, 24, 0)

            ImageListInteractionLines.Images.Add(backgroundImage)
        Next

        ' Only the Graphics from the last pass is still open here. The bitmaps added to the list
        ' are not disposed.
        lineGraphics.Dispose()
        formGraphics.Dispose()
        linePen.Dispose()
        textBrush.Dispose()
        textFont.Dispose()
    End Sub

#End Region

End Class
