' Fills and reads the font, legend-item and interaction-line editor panels of the main form.
' SetupFontPanel and SetupILStylePanel copy the stored settings of the chosen chart element or
' line into the panel controls and finish with Apply disabled. The click and selection handlers
' then record a pending choice and enable Apply, and GetFont turns the font controls back into a
' Font. The font, legend and line combo boxes hold blank items and are drawn from image lists by
' item index. Because of that, the item order in each combo box must match both the preview images
' and the index-to-name tables used here.
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the source font from the full path of the selected tree node, such as "X-Axis\Scale
    ''' Font". It then mirrors that font's family, size, bold and italic settings into the panel
    ''' controls. If the path matches no case, the locals keep their defaults: the family is Nothing
    ''' and the size is 0. As a result, no family or size entry is selected and both check boxes are
    ''' cleared.
    ''' </summary>
    Private Sub SetupFontPanel()
        Dim sFontName As String
        ' Font.Size is a Single, so assigning it here rounds implicitly to a whole number; for
        ' example, 8.25 becomes 8 and is then matched against the size list.
        Dim iFontSize As Integer
        Dim bFontBold As Boolean
        Dim bFontItalic As Boolean
        Dim iFontCtr As Integer
        ' legend item font
        ' legend title font
        ' chart title font
        ' x-axis caption font
        ' x-axis scale font
        ' y-axis caption font
        ' y-axis scale font
        Select Case Tree.SelectedNode.FullPath
            Case Is = "Legend\Item Font"
                lblFont.Text = "Legend Item Font"
                sFontName = legend.ItemFont.FontFamily.Name
                iFontSize = legend.ItemFont.Size
                bFontBold = legend.ItemFont.Bold
                bFontItalic = legend.ItemFont.Italic
            Case Is = "Legend\Title Font"
                lblFont.Text = "Legend Title Font"
                sFontName = legend.TitleFont.FontFamily.Name
                iFontSize = legend.TitleFont.Size
                bFontBold = legend.TitleFont.Bold
                bFontItalic = legend.TitleFont.Italic
            Case Is = "Title\Font"
                lblFont.Text = "Title Font"
                sFontName = title.Font.FontFamily.Name
                iFontSize = title.Font.Size
                bFontBold = title.Font.Bold
                bFontItalic = title.Font.Italic
            Case Is = "X-Axis\Font"
                lblFont.Text = "X-Axis Font"
                sFontName = xAxis.Font.FontFamily.Name
                iFontSize = xAxis.Font.Size
                bFontBold = xAxis.Font.Bold
                bFontItalic = xAxis.Font.Italic
            Case Is = "X-Axis\Scale Font"
                lblFont.Text = "X-Axis Scale Font"
                sFontName = xAxis.ScaleFont.FontFamily.Name
                iFontSize = xAxis.ScaleFont.Size
                bFontBold = xAxis.ScaleFont.Bold
                bFontItalic = xAxis.ScaleFont.Italic
            Case Is = "Y-Axis\Font"
                lblFont.Text = "Y-Axis Font"
                sFontName = yAxis.Font.FontFamily.Name
                iFontSize = yAxis.Font.Size
                bFontBold = yAxis.Font.Bold
                bFontItalic = yAxis.Font.Italic
            Case Is = "Y-Axis\Scale Font"
                lblFont.Text = "Y-Axis ScaleFont"
                sFontName = yAxis.ScaleFont.FontFamily.Name
                iFontSize = yAxis.ScaleFont.Size
                bFontBold = yAxis.ScaleFont.Bold
                bFontItalic = yAxis.ScaleFont.Italic
        End Select
        ' set font combo box value
        Select Case sFontName
            Case Is = "Arial" : cboFont.SelectedIndex = 0
            Case Is = "Courier New" : cboFont.SelectedIndex = 1
            Case Is = "Georgia" : cboFont.SelectedIndex = 2
            Case Is = "Impact" : cboFont.SelectedIndex = 3
            Case Is = "Tahoma" : cboFont.SelectedIndex = 4
            Case Is = "Times New Roman" : cboFont.SelectedIndex = 5
            Case Is = "Verdana" : cboFont.SelectedIndex = 6
        End Select
        ' set font size combo box value
        For iFontCtr = 0 To 17
            If iFontSize = System.Convert.ToInt32(cboFontSize.Items(iFontCtr)) Then
                cboFontSize.SelectedIndex = iFontCtr
                Exit For
            End If
        Next
        ' set bold checkbox
        If bFontBold = True Then
            chkFontBold.Checked = True
        Else
            chkFontBold.Checked = False
        End If
        ' set italic checkbox
        If bFontItalic = True Then
            chkFontItalic.Checked = True
        Else
            chkFontItalic.Checked = False
        End If
        ' The controls now show the stored font, so there is nothing to apply yet.
        btnApplyFont.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds a new Font from the panel controls; the caller owns the returned object. Both the
    ''' size and the family are taken from the Tag of their combo box rather than from
    ''' SelectedIndex. Each Tag must therefore hold a valid item index when this runs.
    ''' </summary>
    Private Function GetFont() As Font
        Dim oFont As Font
        Dim bBold As Boolean
        Dim bItalic As Boolean
        Dim sFontFamily As String
        Dim iFontSize As Single
        ' The Tag is an index into the size items, and the item text is then converted to points.
        ' For example, a Tag of 2 whose item reads "10" gives 10.0.
        iFontSize = System.Convert.ToSingle(cboFontSize.Items(System.Convert.ToInt32(cboFontSize.Tag)))
        If chkFontBold.Checked = True Then
            bBold = True
        Else
            bBold = False
        End If
        If chkFontItalic.Checked = True Then
            bItalic = True
        Else
            bItalic = False
        End If
        ' The index-to-family mapping mirrors SetupFontPanel and the image order in
        ' PopulateImageListFonts. A Tag outside 0 to 6 leaves the family unset.
        Select Case System.Convert.ToInt32(cboFont.Tag)
            Case Is = 0 : sFontFamily = "Arial"
            Case Is = 1 : sFontFamily = "Courier New"
            Case Is = 2 : sFontFamily = "Georgia"
            Case Is = 3 : sFontFamily = "Impact"
            Case Is = 4 : sFontFamily = "Tahoma"
            Case Is = 5 : sFontFamily = "Times New Roman"
            Case Is = 6 : sFontFamily = "Verdana"
        End Select
        ' Bold and italic together combine both style flags; otherwise a single flag or Regular is
        ' used.
        If bBold = True And bItalic = True Then
            oFont = New Font(sFontFamily, iFontSize, FontStyle.Bold Or FontStyle.Italic)
        ElseIf bBold = True Then
            oFont = New Font(sFontFamily, iFontSize, FontStyle.Bold)
        ElseIf bItalic = True Then
            oFont = New Font(sFontFamily, iFontSize, FontStyle.Italic)
        Else
            oFont = New Font(sFontFamily, iFontSize, FontStyle.Regular)
        End If
        Return oFont
    End Function

    ''' <summary>
    ''' Adds one blank item per legend entry, because the combo box paints each item from the image
    ''' list by index instead of from text.
    ''' </summary>
    Private Sub LoadLegendItems()
        Dim iCtr As Integer
        ' empty combo box
        cboLegendItemText.Items.Clear()
        ' populate combo box according to number of series in legend
        For iCtr = 0 To legend.ItemCount - 1
            cboLegendItemText.Items.Add("")
        Next
        ' set selected index in combo box
        cboLegendItemText.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Adds one blank item per interaction line. cboILColor_DrawItem paints each item from
    ''' ImageListInteractionLines, so LineCount must not exceed the number of images.
    ''' </summary>
    Private Sub LoadILColorItems()
        Dim iCtr As Integer
        ' empty combo box
        cboILColor.Items.Clear()
        ' populate combo box according to number of color in lines
        For iCtr = 0 To lines.LineCount - 1
            cboILColor.Items.Add("")
        Next
        ' set selcted index in combo box
        cboILColor.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the same per-line blank items for the style combo box. SetupILStylePanel reads the
    ''' style and width of the line at this combo box's SelectedIndex, so this must run before it.
    ''' </summary>
    Private Sub LoadILStyleItems()
        Dim iCtr As Integer
        ' empty combo box
        cboILStyle.Items.Clear()
        ' populate combo box according to number of color in lines
        For iCtr = 0 To lines.LineCount - 1
            cboILStyle.Items.Add("")
        Next
        ' set selcted index in combo box
        cboILStyle.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Adds seven blank items, one for each preview image created by PopulateImageListFonts, in the
    ''' same order.
    ''' </summary>
    Private Sub LoadFonts()
        Dim iCtr As Integer
        cboFont.Items.Clear()
        For iCtr = 0 To 6
            cboFont.Items.Add("")
        Next
        cboFont.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Renders each font family's own name in that family at 8.25 points onto a 112 by 16 bitmap.
    ''' It adds the bitmaps in the order Arial, Courier New, Georgia, Impact, Tahoma, Times New
    ''' Roman, Verdana, which is the index order used by cboFont_DrawItem, SetupFontPanel and
    ''' GetFont.
    ''' </summary>
    Private Sub PopulateImageListFonts()
        Dim brush As SolidBrush = New SolidBrush(Color.Black)
        Dim previewImage As Bitmap
        Dim oFont As Font
        Dim g As Graphics
        ImageListFonts.Images.Clear()
        ' The image size is set before any image is added, so every preview is stored at 112 by
        ' 16.
        ImageListFonts.ImageSize = New Size(112, 16)
        ' Bitmap is created with the form's Graphics so the preview takes the screen's resolution.
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Arial", 8.25, FontStyle.Regular)
        g.DrawString("Arial", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Courier New", 8.25, FontStyle.Regular)
        g.DrawString("Courier New", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Georgia", 8.25, FontStyle.Regular)
        g.DrawString("Georgia", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Impact", 8.25, FontStyle.Regular)
        g.DrawString("Impact", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Tahoma", 8.25, FontStyle.Regular)
        g.DrawString("Tahoma", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Times New Roman", 8.25, FontStyle.Regular)
        g.DrawString("Times New Roman", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        previewImage = New Bitmap(112, 16, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        oFont = New Font("Verdana", 8.25, FontStyle.Regular)
        g.DrawString("Verdana", oFont, brush, 0, 0)
        ImageListFonts.Images.Add(previewImage)
        g.Dispose()
        brush.Dispose()
        oFont.Dispose()
    End Sub

    ''' <summary>
    ''' Draws five 80 by 10 preview lines with a 3-pixel black pen, one for each style from 0 to 4:
    ''' solid, dash, dot, dash-dot and dash-dot-dot. It then shows the current style and width of
    ''' the line chosen in cboILStyle. The stored style number doubles as the Tag that marks which
    ''' preview is current.
    ''' </summary>
    Private Sub SetupILStylePanel()
        Dim pen As Pen = New Pen(Color.Black, 3)
        Dim previewImage As Bitmap
        Dim g As Graphics
        ' style-0
        previewImage = New Bitmap(80, 10, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        pen.DashStyle = DashStyle.Solid
        ' The line runs across all 80 pixel columns at y = 4, so the 3-pixel pen fills roughly
        ' rows 3 to 5 near the middle of the 10-pixel height.
        g.DrawLine(pen, 0, 4, 79, 4)
        lblILStyle0.Image = previewImage
        ' style-1
        previewImage = New Bitmap(80, 10, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        pen.DashStyle = DashStyle.Dash
        g.DrawLine(pen, 0, 4, 79, 4)
        lblILStyle1.Image = previewImage
        ' style-2
        previewImage = New Bitmap(80, 10, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        pen.DashStyle = DashStyle.Dot
        g.DrawLine(pen, 0, 4, 79, 4)
        lblILStyle2.Image = previewImage
        ' style-3
        previewImage = New Bitmap(80, 10, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        pen.DashStyle = DashStyle.DashDot
        g.DrawLine(pen, 0, 4, 79, 4)
        lblILStyle3.Image = previewImage
        ' style-4
        previewImage = New Bitmap(80, 10, Me.CreateGraphics)
        g = Graphics.FromImage(previewImage)
        pen.DashStyle = DashStyle.DashDotDot
        g.DrawLine(pen, 0, 4, 79, 4)
        lblILStyle4.Image = previewImage
        ' depending on the selected line's style, display it in the current box
        ' also set tag value of selected style
        Select Case lines.LineStyle(cboILStyle.SelectedIndex)
            Case 0
                lblILStyleCurrent.Image = lblILStyle0.Image
                lblILStyleCurrent.Tag = 0
            Case 1
                lblILStyleCurrent.Image = lblILStyle1.Image
                lblILStyleCurrent.Tag = 1
            Case 2
                lblILStyleCurrent.Image = lblILStyle2.Image
                lblILStyleCurrent.Tag = 2
            Case 3
                lblILStyleCurrent.Image = lblILStyle3.Image
                lblILStyleCurrent.Tag = 3
            Case 4
                lblILStyleCurrent.Image = lblILStyle4.Image
                lblILStyleCurrent.Tag = 4
        End Select
        ' fill combo box w/ pen width
        cboILWidth.Items.Clear()
        ' Widths 1 to 10 sit at indexes 0 to 9, so the selected index is the stored width minus
        ' one; for example, a width of 3 selects index 2. A width outside 1 to 10 would give an
        ' out-of-range index.
        For iCtr As Integer = 1 To 10
            cboILWidth.Items.Add(iCtr.ToString)
        Next
        cboILWidth.SelectedIndex = lines.LineWidth(cboILStyle.SelectedIndex) - 1
        ' This runs after the width selection, which may already have raised
        ' cboILWidth_SelectedIndexChanged, so Apply ends up disabled.
        btnApplyILStyle.Enabled = False
    End Sub

    ''' <summary>
    ''' Index is -1 when no item is being drawn. Otherwise the image at the same index is stretched
    ''' over the item bounds after the selection background is painted.
    ''' </summary>
    Private Sub cboILColor_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboILColor.DrawItem
        If e.Index > -1 Then
            e.DrawBackground()
            e.Graphics.DrawImage(ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If
    End Sub

    ''' <summary>
    ''' The style items are painted from the same interaction-line image list as the color items.
    ''' </summary>
    Private Sub cboILStyle_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboILStyle.DrawItem
        If e.Index > -1 Then
            e.DrawBackground()
            e.Graphics.DrawImage(ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If
    End Sub

    ''' <summary>
    ''' The legend items also use ImageListInteractionLines, so the legend count must not exceed
    ''' that list's image count.
    ''' </summary>
    Private Sub cboLegendItemText_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboLegendItemText.DrawItem
        If e.Index > -1 Then
            e.DrawBackground()
            e.Graphics.DrawImage(ImageListInteractionLines.Images.Item(e.Index), e.Bounds)
        End If
    End Sub

    ''' <summary>
    ''' Font items use the previews from PopulateImageListFonts, which must already be filled before
    ''' the list is drawn.
    ''' </summary>
    Private Sub cboFont_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cboFont.DrawItem
        If e.Index > -1 Then
            e.DrawBackground()
            e.Graphics.DrawImage(ImageListFonts.Images.Item(e.Index), e.Bounds)
        End If
    End Sub

    ''' <summary>
    ''' Sizes each item to its image. MeasureItem is raised only when the combo box uses
    ''' OwnerDrawVariable drawing.
    ''' </summary>
    Private Sub cboILColor_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboILColor.MeasureItem
        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If
    End Sub

    Private Sub cboILStyle_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboILStyle.MeasureItem
        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If
    End Sub

    Private Sub cboLegendItemText_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboLegendItemText.MeasureItem
        If e.Index > -1 Then
            e.ItemHeight = ImageListInteractionLines.Images.Item(e.Index).Height
            e.ItemWidth = ImageListInteractionLines.Images.Item(e.Index).Width
        End If
    End Sub

    Private Sub cboFont_MeasureItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles cboFont.MeasureItem
        If e.Index > -1 Then
            e.ItemHeight = ImageListFonts.Images.Item(e.Index).Height
            e.ItemWidth = ImageListFonts.Images.Item(e.Index).Width
        End If
    End Sub

    ''' <summary>
    ''' Shows the stored color of the newly chosen line and labels it "Current", without enabling
    ''' Apply, since nothing has changed yet.
    ''' </summary>
    Private Sub cboILColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILColor.SelectedIndexChanged
        lblILColorCurrent.BackColor = lines.LineColor(cboILColor.SelectedIndex)
        lblColorCurrentText.Text = "Current"
        lblILColorCurrent.Focus()
    End Sub

    ''' <summary>
    ''' Each of the 16 swatches shares this handler. The sender is read late-bound as Object, so the
    ''' clicked swatch's BackColor becomes the pending color and enables Apply.
    ''' </summary>
    Private Sub lblILColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILColor15.Click, lblILColor14.Click, lblILColor13.Click, lblILColor12.Click, lblILColor11.Click, lblILColor10.Click, lblILColor9.Click, lblILColor8.Click, lblILColor7.Click, lblILColor6.Click, lblILColor5.Click, lblILColor4.Click, lblILColor3.Click, lblILColor2.Click, lblILColor1.Click, lblILColor0.Click
        lblILColorCurrent.BackColor = sender.BackColor
        lblColorCurrentText.Text = "Selected"
        btnApplyILColor.Enabled = True
    End Sub

    ''' <summary>
    ''' Same pattern as the interaction-line swatches, for the separate general color panel and its
    ''' own Apply button.
    ''' </summary>
    Private Sub lblColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor15.Click, lblColor14.Click, lblColor13.Click, lblColor12.Click, lblColor11.Click, lblColor10.Click, lblColor9.Click, lblColor8.Click, lblColor7.Click, lblColor6.Click, lblColor5.Click, lblColor4.Click, lblColor3.Click, lblColor2.Click, lblColor1.Click, lblColor0.Click
        lblColorCurrent.BackColor = sender.BackColor
        lblColorText.Text = "Selected"
        btnApplyColor.Enabled = True
    End Sub

    ''' <summary>
    ''' Both swatch groups share these handlers and only switch the form cursor, not any swatch
    ''' color.
    ''' </summary>
    Private Sub lblColor_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblColor0.MouseMove, lblColor1.MouseMove, lblColor2.MouseMove, lblColor3.MouseMove, lblColor4.MouseMove, lblColor5.MouseMove, lblColor6.MouseMove, lblColor7.MouseMove, lblColor8.MouseMove, lblColor9.MouseMove, lblColor10.MouseMove, lblColor11.MouseMove, lblColor12.MouseMove, lblColor13.MouseMove, lblColor14.MouseMove, lblColor15.MouseMove, lblILColor0.MouseMove, lblILColor1.MouseMove, lblILColor2.MouseMove, lblILColor3.MouseMove, lblILColor4.MouseMove, lblILColor5.MouseMove, lblILColor6.MouseMove, lblILColor7.MouseMove, lblILColor8.MouseMove, lblILColor9.MouseMove, lblILColor10.MouseMove, lblILColor11.MouseMove, lblILColor12.MouseMove, lblILColor13.MouseMove, lblILColor14.MouseMove, lblILColor15.MouseMove
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lblColor_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblColor0.MouseLeave, lblColor1.MouseLeave, lblColor2.MouseLeave, lblColor3.MouseLeave, lblColor4.MouseLeave, lblColor5.MouseLeave, lblColor6.MouseLeave, lblColor7.MouseLeave, lblColor8.MouseLeave, lblColor9.MouseLeave, lblColor10.MouseLeave, lblColor11.MouseLeave, lblColor12.MouseLeave, lblColor13.MouseLeave, lblColor14.MouseLeave, lblColor15.MouseLeave, lblILColor0.MouseLeave, lblILColor1.MouseLeave, lblILColor2.MouseLeave, lblILColor3.MouseLeave, lblILColor4.MouseLeave, lblILColor5.MouseLeave, lblILColor6.MouseLeave, lblILColor7.MouseLeave, lblILColor8.MouseLeave, lblILColor9.MouseLeave, lblILColor10.MouseLeave, lblILColor11.MouseLeave, lblILColor12.MouseLeave, lblILColor13.MouseLeave, lblILColor14.MouseLeave, lblILColor15.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Maps the clicked preview's control name to the style number 0 to 4 and keeps it in the Tag
    ''' of the current box, where the apply step can read it. The current box shows the same Image
    ''' object as the clicked preview.
    ''' </summary>
    Private Sub lblILStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILStyle0.Click, lblILStyle1.Click, lblILStyle2.Click, lblILStyle3.Click, lblILStyle4.Click
        Select Case sender.Name
            Case Is = "lblILStyle0" : lblILStyleCurrent.Tag = 0
            Case Is = "lblILStyle1" : lblILStyleCurrent.Tag = 1
            Case Is = "lblILStyle2" : lblILStyleCurrent.Tag = 2
            Case Is = "lblILStyle3" : lblILStyleCurrent.Tag = 3
            Case Is = "lblILStyle4" : lblILStyleCurrent.Tag = 4
        End Select
        lblILStyleCurrent.Image = sender.Image
        lblILStyleCurrentText.Text = "Selected"
        btnApplyILStyle.Enabled = True
    End Sub

    ''' <summary>
    ''' Programmatic changes made while the panel is hidden do not enable Apply; once it is visible,
    ''' any width change counts as a pending edit.
    ''' </summary>
    Private Sub cboILWidth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboILWidth.SelectedIndexChanged
        If PanelInteractionLineStyle.Visible = True Then
            btnApplyILStyle.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the hover highlight from all five previews rather than only the sender, so no yellow
    ''' can be left behind.
    ''' </summary>
    Private Sub lblILStyle_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblILStyle0.MouseLeave, lblILStyle1.MouseLeave, lblILStyle2.MouseLeave, lblILStyle3.MouseLeave, lblILStyle4.MouseLeave
        Me.Cursor = Cursors.Default
        lblILStyle0.BackColor = Color.White
        lblILStyle1.BackColor = Color.White
        lblILStyle2.BackColor = Color.White
        lblILStyle3.BackColor = Color.White
        lblILStyle4.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Every move resets all previews to white and then marks only the one under the pointer, so
    ''' moving straight from one preview to another leaves a single highlight.
    ''' </summary>
    Private Sub lblILStyle_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblILStyle0.MouseMove, lblILStyle1.MouseMove, lblILStyle2.MouseMove, lblILStyle3.MouseMove, lblILStyle4.MouseMove
        Me.Cursor = Cursors.Hand
        lblILStyle0.BackColor = Color.White
        lblILStyle1.BackColor = Color.White
        lblILStyle2.BackColor = Color.White
        lblILStyle3.BackColor = Color.White
        lblILStyle4.BackColor = Color.White
        sender.BackColor = Color.Yellow
    End Sub

End Class
