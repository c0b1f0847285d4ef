Option Explicit On 

Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the main window's commands: opening, saving, image export, printing, layout, the
    ''' settings tree, and which menu and toolbar items are enabled. A graph is eight settings
    ''' objects (iGraph, title, xAxis, yAxis, legend, chartArea, lines, statisticalOutput). FileSave
    ''' writes them as one ArrayList in that order and FileOpenGraph reads them back by position, so
    ''' both must keep the same order. Open, save, export and print each check Registered first, and
    ''' the modified flag makes New, Open and exit ask before discarding changes. printPosition
    ''' carries the next character to print from one PrintPage call to the next.
    ''' </summary>
    Dim printPosition As Integer

    ''' <summary>
    ''' Resets every settings object to fixed defaults, then brings up the graph, tree and tabs.
    ''' Only lines that already exist are styled: the loop stops at lines.LineCount - 1, so with
    ''' zero lines nothing gets a width, color or style.
    ''' </summary>
    Public Sub DefaultGraphSetup()
        iGraph.BackColor = System.Drawing.Color.White
        iGraph.Border = True
        iGraph.Size = New SizeF(533, 400)
        title.Font = New Font("Arial", 14, FontStyle.Bold)
        title.Text = "Title"
        title.Visible = False
        xAxis.Font = New Font("Arial", 12, FontStyle.Bold)
        xAxis.ScaleFont = New Font("Arial", 8, FontStyle.Regular)
        xAxis.Visible = True
        yAxis.Font = New Font("Arial", 12, FontStyle.Bold)
        yAxis.ScaleFont = New Font("Arial", 8, FontStyle.Regular)
        yAxis.Visible = True
        legend.ItemFont = New Font("Arial", 8, FontStyle.Regular)
        legend.TitleFont = New Font("Arial", 10, FontStyle.Bold)
        legend.Visible = True
        chartArea.BackColor = Color.Gainsboro
        chartArea.Border = True
        lines.AntiAlias = True
        Dim style As Integer = 0
        Dim i As Integer
        For i = 0 To lines.LineCount - 1
            lines.LineWidth(i) = 3
            lines.LineColor(i) = GetColor(i)
            lines.LineStyle(i) = style
            style = style + 1
            If style = 5 Then
                style = 0
            End If
        Next i
        ' modified stays False while the graph is drawn and the panels rebuilt, then becomes True
        ' at the end. A freshly set-up graph therefore counts as unsaved.
        modified = False
        DrawGraph()
        If Not PanelGraph.Visible Then
            PanelGraph.Visible = True
        End If
        LoadTree()
        If Not Tree.Visible Then
            Tree.Visible = True
        End If
        HidePanels()
        ' The tab control is reset to the first tab only when it was hidden, so a visible form
        ' keeps its selected tab.
        If Not TabControl.Visible Then
            TabControl.Visible = True
            TabControl.SelectedIndex = 0
        End If
        modified = True
    End Sub

    ''' <summary>
    ''' Maps indexes 0 to 9 to ten distinct named colors in a fixed order.
    ''' </summary>
    Private Function GetColor(ByVal i As Integer) As Color
        Select Case i
            Case 0
                Return Color.Red
            Case 1
                Return Color.Green
            Case 2
                Return Color.Blue
            Case 3
                Return Color.Purple
            Case 4
                Return Color.Olive
            Case 5
                Return Color.Teal
            Case 6
                Return Color.Fuchsia
            Case 7
                Return Color.Yellow
            Case 8
                Return Color.Aqua
            Case 9
                Return Color.Maroon
        End Select
    End Function

    Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set the text of the form
        Text = "Interaction!  " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
        'register hotkeys if the program is not registered
        If Registered = False Then
            Dim atomName As String
            atomName = "HOTKEY1"
            ' Each GlobalAddAtom call returns the id used for one hotkey. Both ids are kept so
            ' frmMain_Closing can unregister the hotkeys and delete the atoms.
            HotkeyID1 = GlobalAddAtom(atomName)
            atomName = "HOTKEY2"
            HotkeyID2 = GlobalAddAtom(atomName)
            ' Both registrations use the same key value 44, one with modifier value 1 and one with
            ' 0, and deliver to this window. WndProc drops the resulting WM_HOTKEY messages.
            RegisterHotKey(Me.Handle, HotkeyID1, 1, 44)
            RegisterHotKey(Me.Handle, HotkeyID2, 0, 44)
            Text = Text & " unregistered"
            MenuHelpRegisterNow.Visible = True
        End If
        SetCondition(ProcessConditions.Ready)
        LoadTree()
        HidePanels()
        TabControl.Visible = False
        ' Starting with modified False means closing an empty window never prompts.
        modified = False
        ResizeForm()
        'open a file if the program was started by clicking an igc file
        Dim commands As String() = System.Environment.GetCommandLineArgs()
        ' GetCommandLineArgs puts the program path at index 0, so index 1 is the first argument.
        ' Mode 1 makes FileOpenGraph open this path without a dialog, and a path that is not an
        ' existing file is ignored.
        If commands.Length > 1 Then
            Dim fn As String
            fn = commands(1)
            If System.IO.File.Exists(fn) Then
                FileOpenGraph(1, fn)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting e.Cancel keeps the window open and skips the cleanup below, so the hotkeys stay
    ''' registered.
    ''' </summary>
    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'if the current graph is modified, and they don't want to exit without saving, don't close
        If modified Then
            If MsgBox("The current graph has been modified. Do you want to exit without saving these changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Exit") = MsgBoxResult.No Then
                e.Cancel = True
                Return
            End If
        End If
        Var = Nothing
        'release the hotkeys if the program is not registered
        If Not Registered Then
            ' Undoes the registration made in frmMain_Load under the same Registered check: the
            ' hotkeys are unregistered first, then their atoms are deleted.
            UnregisterHotKey(Me.Handle, HotkeyID1)
            UnregisterHotKey(Me.Handle, HotkeyID2)
            GlobalDeleteAtom(HotkeyID1)
            GlobalDeleteAtom(HotkeyID2)
        End If
    End Sub

    ''' <summary>
    ''' Every message except WM_HOTKEY reaches the base form. Pressing the registered keys therefore
    ''' does nothing in this window.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'ignore the hotkey messages
        If m.Msg <> WM_HOTKEY Then
            MyBase.WndProc(m)
        End If
    End Sub

    ''' <summary>
    ''' Loads a graph canvas file. Mode 0 asks for the file with OpenFileDialog, and any other mode
    ''' opens FileNameIn. The unsaved-changes prompt comes before the registration check.
    ''' </summary>
    Private Sub FileOpenGraph(ByVal Mode As Integer, ByVal FileNameIn As String)
        'decalare needed objects
        Dim iGraphObjectList As New ArrayList
        Dim f As New BinaryFormatter
        ' The binder makes Deserialize throw SerializationException for any type outside
        ' GraphCanvasBinder's list, and the Catch below reports it.
        f.Binder = New GraphCanvasBinder
        'if the current graph is modified, and they don't want to save it, don't close it
        If modified Then
            If MsgBox("The current graph has been modified. Do you want to open a new graph without saving these changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Open Graph Canvas") = MsgBoxResult.No Then
                Return
            End If
        End If
        Try
            If Registered Then
                Dim fileName As String
                If Mode = 0 Then
                    'then open file selected
                    OpenFileDialog.Filter = "Interaction! Graph Canvas (*.igc)|*.igc"
                    OpenFileDialog.FilterIndex = 1
                    OpenFileDialog.Title = "Open Graph Canvas"
                    ' Clearing FileName first means a cancelled dialog leaves it empty, which the
                    ' check below treats as nothing to open.
                    OpenFileDialog.FileName = ""
                    OpenFileDialog.ShowDialog()
                    fileName = OpenFileDialog.FileName
                Else
                    fileName = FileNameIn
                End If
                If fileName <> "" Then
                    'get the file name, open it
                    Using s As New FileStream(fileName, FileMode.Open)
                        ' Deserialize returns the ArrayList that FileSave wrote. The Using block
                        ' closes the file even when reading fails.
                        iGraphObjectList = f.Deserialize(s)
                    End Using
                    ' Items are read back by position, 0 to 7, in FileSave's Add order. A shorter
                    ' list throws ArgumentOutOfRangeException and a wrong item type throws
                    ' InvalidCastException. The Catch reports either, but objects assigned before
                    ' the failure stay replaced.
                    iGraphObjectList.TrimToSize()
                    'fill in all the properties
                    iGraph = CType(iGraphObjectList(0), InteractionGraph)
                    title = CType(iGraphObjectList(1), Title)
                    xAxis = CType(iGraphObjectList(2), Axis)
                    yAxis = CType(iGraphObjectList(3), Axis)
                    legend = CType(iGraphObjectList(4), Legend)
                    chartArea = CType(iGraphObjectList(5), ChartArea)
                    lines = CType(iGraphObjectList(6), InteractionLines)
                    statisticalOutput = CType(iGraphObjectList(7), StatisticalOutput)
                    ' Cleared before DrawGraph, so the loaded graph counts as saved.
                    modified = False
                    'draw the graph
                    DrawGraph()
                    ' The statistical output box is refilled from the loaded statisticalOutput
                    ' object.
                    txtStatisticalOutput.Text = statisticalOutput.Text
                    'show everything needed
                    If PanelGraph.Visible = False Then
                        PanelGraph.Visible = True
                    End If
                    LoadTree()
                    If Tree.Visible = False Then
                        Tree.Visible = True
                    End If
                    HidePanels()
                    If TabControl.Visible = False Then
                        TabControl.Visible = True
                    End If
                End If
            Else
                'if the user is not registered, tell him it's not available
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Open Graph Canvas")
                r.ShowDialog()
            End If
        Catch x As Exception
            'if there was an erros, tell the user about it
            MsgBox("An error occured while trying to open the graph canvas." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Open Graph Canvas")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the current graph to a chosen .igc file as one ArrayList holding the eight settings
    ''' objects.
    ''' </summary>
    Private Sub FileSave()
        'declare needed objects
        Dim iGraphObjectList As New ArrayList
        Dim f As New BinaryFormatter
        Try
            If Registered Then
                'then save to the file selected
                SaveFileDialog.Filter = "Interaction! Graph Canvas (*.igc)|*.igc"
                SaveFileDialog.FilterIndex = 1
                SaveFileDialog.Title = "Save Graph Canvas"
                SaveFileDialog.FileName = ""
                SaveFileDialog.ShowDialog()
                If SaveFileDialog.FileName <> "" Then
                    ' The Add order below fixes the positions that FileOpenGraph reads. Changing
                    ' one side without the other makes files load into the wrong fields or fail
                    ' their casts.
                    Dim fileName As String = SaveFileDialog.FileName
                    'put all the properties in the list
                    iGraphObjectList.Add(iGraph)
                    iGraphObjectList.Add(title)
                    iGraphObjectList.Add(xAxis)
                    iGraphObjectList.Add(yAxis)
                    iGraphObjectList.Add(legend)
                    iGraphObjectList.Add(chartArea)
                    iGraphObjectList.Add(lines)
                    iGraphObjectList.Add(statisticalOutput)
                    iGraphObjectList.TrimToSize()
                    'write the list to the file
                    Using s As New FileStream(fileName, FileMode.Create)
                        ' FileMode.Create overwrites an existing file. If Serialize throws, the
                        ' Catch reports it and modified keeps its old value.
                        f.Serialize(s, iGraphObjectList)
                    End Using
                    modified = False
                End If
            Else
                'if the user is not registered, tell him it's not available
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Save Graph Canvas")
                r.ShowDialog()
            End If
        Catch x As Exception
            'if there was an erros, tell the user about it
            MsgBox("An error occured while trying to save the graph canvas." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Save Graph Canvas")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the image shown in Graph as BMP or JPEG, either at its own resolution or rescaled to
    ''' 300 dpi, depending on the chosen filter.
    ''' </summary>
    Private Sub FileExportGraph()
        'declare needed objects
        Dim bmp As Bitmap
        Dim encoderParams As EncoderParameters
        ' Quality 100 is the top of the JPEG quality range. The parameter is attached only in the
        ' two JPEG cases.
        Dim qualityParam As New EncoderParameter(Encoder.Quality, 100L)
        encoderParams = New EncoderParameters(1)
        Try
            If Registered Then
                'then export to the file selected
                SaveFileDialog.Filter = "Bitmap Image (*.bmp)|*.bmp|Publication Ready (300 dpi) Bitmap Image (*.bmp)|*.bmp|JPEG Image (*.jpg)|*.jpg|Publication Ready (300 dpi) JPEG Image (*.jpg)|*.jpg"
                SaveFileDialog.FilterIndex = 1
                SaveFileDialog.Title = "Export Graph"
                SaveFileDialog.FileName = ""
                SaveFileDialog.ShowDialog()
                If SaveFileDialog.FileName <> "" Then
                    Dim fileName As String = SaveFileDialog.FileName
                    Dim codec As ImageCodecInfo
                    'save the image in the selected format
                    Select Case SaveFileDialog.FilterIndex
                        ' FilterIndex is 1-based and follows the filter string: 1 is BMP, 2 is BMP
                        ' at 300 dpi, 3 is JPEG, and 4 is JPEG at 300 dpi.
                        Case 1
                            Graph.Image.Save(fileName, ImageFormat.Bmp)
                        Case 2
                            ' The pixel size is scaled so the physical size stays the same at 300
                            ' dpi. A 533-pixel-wide image at 96 dpi becomes 300 * 533 / 96 =
                            ' 1665.625, rounded to 1666 pixels.
                            bmp = New Bitmap(Graph.Image, Convert.ToInt32(300 * Graph.Image.Width / Graph.Image.HorizontalResolution), Convert.ToInt32(300 * Graph.Image.Height / Graph.Image.VerticalResolution))
                            ' Records 300 dpi in the bitmap, so 1666 pixels cover the same 5.55
                            ' inches as 533 pixels at 96 dpi.
                            bmp.SetResolution(300, 300)
                            bmp.Save(fileName, ImageFormat.Bmp)
                            bmp.Dispose()
                        Case 3
                            encoderParams.Param(0) = qualityParam
                            ' The JPEG encoder is looked up by MIME type because only that Save
                            ' overload accepts the quality parameter.
                            codec = GetEncoderInfo("image/jpeg")
                            Graph.Image.Save(fileName, codec, encoderParams)
                        Case 4
                            encoderParams.Param(0) = qualityParam
                            codec = GetEncoderInfo("image/jpeg")
                            bmp = New Bitmap(Graph.Image, Convert.ToInt32(300 * Graph.Image.Width / Graph.Image.HorizontalResolution), Convert.ToInt32(300 * Graph.Image.Height / Graph.Image.VerticalResolution))
                            bmp.SetResolution(300, 300)
                            bmp.Save(fileName, codec, encoderParams)
                            bmp.Dispose()
                    End Select
                End If
            Else
                'if the user is not registered, tell him it's not available
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Export Graph")
                r.ShowDialog()
            End If
        Catch x As Exception
            'if there was an erros, tell the user about it
            MsgBox("An error occured while trying to export the graph." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Export Graph")
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first installed encoder whose MimeType equals the argument exactly, or Nothing
    ''' when none does.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As ImageCodecInfo
        'find the installed encoder for the mime type
        Dim codec As ImageCodecInfo
        For Each codec In ImageCodecInfo.GetImageEncoders()
            If codec.MimeType = mimeType Then
                Return codec
            End If
        Next
        Return Nothing
    End Function

    Public Sub SetStatisticalOutputText(ByVal text As String)
        txtStatisticalOutput.Text = text
    End Sub

    ''' <summary>
    ''' Prints one page of the statistical output per call, continuing from printPosition.
    ''' PrintDocument keeps calling it while HasMorePages is True.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Dim virtualFont As New Font("Courier New", 9)
        Try
            ' The printable area is the paper size minus the margins, in the hundredths of an inch
            ' that page settings use.
            Dim pageHeight As Integer = PrintDocument.DefaultPageSettings.PaperSize.Height - PrintDocument.DefaultPageSettings.Margins.Top - PrintDocument.DefaultPageSettings.Margins.Bottom
            Dim pageWidth As Integer = PrintDocument.DefaultPageSettings.PaperSize.Width - PrintDocument.DefaultPageSettings.Margins.Left - PrintDocument.DefaultPageSettings.Margins.Right
            Dim left As Integer = PrintDocument.DefaultPageSettings.Margins.Left
            Dim top As Integer = PrintDocument.DefaultPageSettings.Margins.Top
            ' In landscape, the printable width and height are swapped.
            If PrintDocument.DefaultPageSettings.Landscape Then
                Dim t As Integer
                t = pageHeight
                pageHeight = pageWidth
                pageWidth = t
            End If
            Dim linesPerPage As Integer = pageHeight / virtualFont.Height
            Dim rect As New RectangleF(left, top, pageWidth, pageHeight)
            ' LineLimit lays out only lines that fit completely, so charsFitted stops at the last
            ' whole line and no line is split across pages.
            Dim stringFormat As New StringFormat(StringFormatFlags.LineLimit)
            Dim charsFitted As Integer
            Dim linesFilled As Integer
            ' Mid is 1-based, so printPosition + 1 starts at the first unprinted character.
            ' Measuring and drawing use the same text, font and size, so their layouts agree.
            e.Graphics.MeasureString(Mid(txtStatisticalOutput.Text, printPosition + 1), virtualFont, New SizeF(pageWidth, pageHeight), stringFormat, charsFitted, linesFilled)
            e.Graphics.DrawString(Mid(txtStatisticalOutput.Text, printPosition + 1), virtualFont, Brushes.Black, rect, stringFormat)
            ' Suppose 5000 characters with 3000 fitting per page. The first call sets
            ' printPosition to 3000 and asks for another page. The second call prints characters
            ' 3001 to 5000, reaches 5000 and stops.
            printPosition = printPosition + charsFitted
            If printPosition < txtStatisticalOutput.Text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting to 0 makes the next print job start at the top of the text.
                printPosition = 0
            End If
        Catch x As Exception
            'if there was an erros, tell the user about it
            MsgBox("An error occured while trying to print." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Print Statistical Output")
        End Try
        ' Runs after errors too, because the Catch does not rethrow.
        virtualFont.Dispose()
    End Sub

    ''' <summary>
    ''' Prints only when PrintDialog returns OK. Print then raises PrintPage once per page.
    ''' </summary>
    Private Sub FilePrintStatisticalOutput()
        Try
            If Registered Then
                If PrintDialog.ShowDialog() = DialogResult.OK Then
                    PrintDocument.Print()
                End If
            Else
                'if the user is not registered, tell him it's not available
                MsgBox("This feature is available only to registered users!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Print Statistical Output")
                r.ShowDialog()
            End If
        Catch x As Exception
            'if there was an erros, tell the user about it
            MsgBox("An error occured while trying to print." + vbCrLf + vbCrLf + "Details: " + x.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Print Statistical Output")
        End Try
    End Sub

    ''' <summary>
    ''' If Process.Start fails, the message repeats the address so the user can open it by hand.
    ''' </summary>
    Private Sub OnlineHelp()
        Try
            Process.Start("http://www.help.example/Interaction/help.aspx")
        Catch x As Exception
            MsgBox("Could not open online help." & vbLf & vbLf & "Details: " + x.Message & vbLf & vbLf & _
                "Please point your web browser to: http://www.help.example/Interaction/help.aspx", MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, "Online Help")
        End Try
    End Sub

    Private Sub MenuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Buttons are told apart by ImageIndex, not by position or name, so reordering the toolbar
    ''' images changes which command each button runs.
    ''' </summary>
    Private Sub ToolBar_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar.ButtonClick
        'based on what button was clicked, open the appropriate sub
        Select Case e.Button.ImageIndex
            Case 0
                NewInteractionGraph()
            Case 1
                FileOpenGraph(0, "")
            Case 2
                FileSave()
            Case 3
                FileExportGraph()
            Case 4
                FilePrintStatisticalOutput()
            Case 5
                EditCut()
            Case 6
                EditCopy()
            Case 7
                EditPaste()
            Case 8
                EditDelete()
            Case 9
                OnlineHelp()
        End Select
    End Sub

    Private Sub MenuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileNew.Click
        NewInteractionGraph()
    End Sub

    Private Sub MenuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileOpen.Click
        FileOpenGraph(0, "")
    End Sub

    Private Sub MenuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileSave.Click
        FileSave()
    End Sub

    Private Sub MenuFileExportGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFileExportGraph.Click
        FileExportGraph()
    End Sub

    Private Sub MenuFilePrintStatisticalOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFilePrintStatisticalOutput.Click
        FilePrintStatisticalOutput()
    End Sub

    Private Sub MenuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCut.Click
        EditCut()
    End Sub

    Private Sub MenuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditCopy.Click
        EditCopy()
    End Sub

    Private Sub MenuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditPaste.Click
        EditPaste()
    End Sub

    Private Sub MenuEditDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuEditDelete.Click
        EditDelete()
    End Sub

    Private Sub MenuViewInteractionGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewInteractionGraph.Click
        ' Index 0 is the graph tab and 1 the statistical output tab. Changing SelectedIndex raises
        ' SelectedIndexChanged.
        TabControl.SelectedIndex = 0
    End Sub

    Private Sub MenuViewStatisticalOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewStatisticalOutput.Click
        TabControl.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' SetCondition(1) rebuilds every menu and toolbar state, not just the View checks, on each tab
    ''' change, including changes made by code.
    ''' </summary>
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        'the view menu follows the tab
        SetCondition(1)
    End Sub

    Private Sub MenuHelpOnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpOnlineHelp.Click
        OnlineHelp()
    End Sub

    Private Sub MenuHelpRegisterNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpRegisterNow.Click
        r.ShowDialog()
    End Sub

    Private Sub MenuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHelpAbout.Click
        Dim about As New frmAbout
        about.ShowDialog()
    End Sub

    ''' <summary>
    ''' Marking KeyPress handled drops every character key for unregistered users. Keys that raise
    ''' no KeyPress are not affected.
    ''' </summary>
    Private Sub txtStatisticalOutput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStatisticalOutput.KeyPress
        'only registered users may copy the output
        If Not Registered Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The wizard is created before the unsaved-changes prompt, so it is disposed on the No path.
    ''' On Yes, the menus and toolbar are disabled and the tabs hidden before the wizard opens
    ''' modally.
    ''' </summary>
    Private Sub NewInteractionGraph()
        'make frmNewGraphWizard
        Dim wizard As New frmNewGraphWizard
        'if the current graph is modified, and they don't want to close it, don't close it
        If modified Then
            If MsgBox("The current graph has been modified. Do you want to create a new graph without saving these changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "New Graph") = MsgBoxResult.No Then
                wizard.Dispose()
                Return
            End If
        End If
        EnableForm(False)
        TabControl.Visible = False
        modified = False
        ResetAllGlobalVariables()
        wizard.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets every File, Edit and Help item and every toolbar button to enable. Both View items are
    ''' always turned off and unchecked, whatever enable is; only SetCondition cases 1 and 2 turn
    ''' them back on.
    ''' </summary>
    Private Sub EnableForm(ByVal enable As Boolean)
        MenuFileNew.Enabled = enable
        MenuFileOpen.Enabled = enable
        MenuFileSave.Enabled = enable
        MenuFileExportGraph.Enabled = enable
        MenuFilePrintStatisticalOutput.Enabled = enable
        MenuFileExit.Enabled = enable
        MenuEditCut.Enabled = enable
        MenuEditCopy.Enabled = enable
        MenuEditPaste.Enabled = enable
        MenuEditDelete.Enabled = enable
        MenuViewInteractionGraph.Enabled = False
        MenuViewInteractionGraph.Checked = False
        MenuViewStatisticalOutput.Enabled = False
        MenuViewStatisticalOutput.Checked = False
        MenuHelpOnlineHelp.Enabled = enable
        MenuHelpAbout.Enabled = enable
        Dim i As Integer
        For i = 0 To ToolBar.Buttons.Count - 1
            ToolBar.Buttons(i).Enabled = enable
        Next
    End Sub

    ''' <summary>
    ''' Starts from EnableForm(False) so every item is off, and each case then lists only the items
    ''' to switch on.
    ''' </summary>
    Public Sub SetCondition(ByVal c As Integer)
        EnableForm(False)
        'set the modal right
        Select Case c
            ' Ready enables only New, Open, Exit and the Help items, with the matching toolbar
            ' buttons.
            Case ProcessConditions.Ready
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileExit.Enabled = True
                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True

                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True

                ToolBarOnlineHelp.Enabled = True
            ' Condition 1 adds Save, Export, Print and both View items, with the View check
            ' following the selected tab. The Edit items stay off.
            Case 1
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileSave.Enabled = True
                MenuFileExportGraph.Enabled = True
                MenuFilePrintStatisticalOutput.Enabled = True
                MenuFileExit.Enabled = True

                MenuViewInteractionGraph.Enabled = True
                MenuViewStatisticalOutput.Enabled = True
                If TabControl.SelectedIndex = 0 Then
                    MenuViewInteractionGraph.Checked = True
                    MenuViewStatisticalOutput.Checked = False
                Else
                    MenuViewInteractionGraph.Checked = False
                    MenuViewStatisticalOutput.Checked = True
                End If

                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True

                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True
                ToolBarFileSave.Enabled = True
                ToolBarFileExportGraph.Enabled = True
                ToolBarFilePrintStatisticalOutput.Enabled = True

                ToolBarOnlineHelp.Enabled = True
            ' Condition 2 is condition 1 plus the four Edit items and their toolbar buttons.
            Case 2
                MenuFileNew.Enabled = True
                MenuFileOpen.Enabled = True
                MenuFileSave.Enabled = True
                MenuFileExportGraph.Enabled = True
                MenuFilePrintStatisticalOutput.Enabled = True
                MenuFileExit.Enabled = True

                MenuEditCut.Enabled = True
                MenuEditCopy.Enabled = True
                MenuEditPaste.Enabled = True
                MenuEditDelete.Enabled = True

                MenuViewInteractionGraph.Enabled = True
                MenuViewStatisticalOutput.Enabled = True
                If TabControl.SelectedIndex = 0 Then
                    MenuViewInteractionGraph.Checked = True
                    MenuViewStatisticalOutput.Checked = False
                Else
                    MenuViewInteractionGraph.Checked = False
                    MenuViewStatisticalOutput.Checked = True
                End If

                MenuHelpOnlineHelp.Enabled = True
                MenuHelpAbout.Enabled = True

                ToolBarFileNew.Enabled = True
                ToolBarFileOpen.Enabled = True
                ToolBarFileSave.Enabled = True
                ToolBarFileExportGraph.Enabled = True
                ToolBarFilePrintStatisticalOutput.Enabled = True

                ToolBarEditCut.Enabled = True
                ToolBarEditCopy.Enabled = True
                ToolBarEditPaste.Enabled = True
                ToolBarEditDelete.Enabled = True

                ToolBarOnlineHelp.Enabled = True
        End Select
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ResizeForm()
    End Sub

    ''' <summary>
    ''' Places the tab control below a 28-pixel strip at the top and sizes the other controls from
    ''' it. MovePanels runs after Tree's height is set and before PanelGraph is placed beside Tree.
    ''' </summary>
    Private Sub ResizeForm()
        'move and resize the different objects
        TabControl.Top = 28
        TabControl.Left = 0
        TabControl.Height = ClientSize.Height - 28
        TabControl.Width = ClientSize.Width
        txtStatisticalOutput.Height = TabControl.Height - 28
        txtStatisticalOutput.Width = TabControl.Width - 6
        Tree.Height = TabControl.Height - 160 - 28
        MovePanels()
        PanelGraph.Height = TabControl.Height - 28
        PanelGraph.Left = Tree.Width
        PanelGraph.Width = TabControl.Width - Tree.Width - 6
        ' A graph smaller than its panel is centered. A 533-wide graph in a 700-wide panel gets
        ' Left = (700 - 533) / 2 = 83.5, stored as 84. A graph at least as large as the panel sits
        ' at 0.
        If Graph.Width < PanelGraph.Width Then
            Graph.Left = (PanelGraph.Width - Graph.Width) / 2
        Else
            Graph.Left = 0
        End If
        If Graph.Height < PanelGraph.Height Then
            Graph.Top = (PanelGraph.Height - Graph.Height) / 2
        Else
            Graph.Top = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the settings tree from scratch as seven groups, each with its setting names as
    ''' children. BeginUpdate and EndUpdate stop repaints during the Adds.
    ''' </summary>
    Private Sub LoadTree()
        'begin the update of Tree
        Tree.BeginUpdate()
        'clear everything in it
        Tree.Nodes.Clear()
        Dim i As Integer = 0
        ' i holds the index of the group just added, so each group's Add must stay paired with the
        ' i = i + 1 after its children.
        Tree.Nodes.Add("Interaction Graph")
        Tree.Nodes(i).Nodes.Add("Background Color")
        Tree.Nodes(i).Nodes.Add("Border")
        Tree.Nodes(i).Nodes.Add("Size")
        i = i + 1
        Tree.Nodes.Add("Chart Area")
        Tree.Nodes(i).Nodes.Add("Background Color")
        Tree.Nodes(i).Nodes.Add("Border")
        i = i + 1
        Tree.Nodes.Add("Interaction Lines")
        Tree.Nodes(i).Nodes.Add("Antialiasing")
        Tree.Nodes(i).Nodes.Add("Color")
        Tree.Nodes(i).Nodes.Add("Style")
        i = i + 1
        Tree.Nodes.Add("Legend")
        Tree.Nodes(i).Nodes.Add("Item Font")
        Tree.Nodes(i).Nodes.Add("Item Text")
        Tree.Nodes(i).Nodes.Add("Title Font")
        Tree.Nodes(i).Nodes.Add("Title Text")
        Tree.Nodes(i).Nodes.Add("Visibility")
        i = i + 1
        Tree.Nodes.Add("Title")
        Tree.Nodes(i).Nodes.Add("Font")
        Tree.Nodes(i).Nodes.Add("Text")
        Tree.Nodes(i).Nodes.Add("Visibility")
        i = i + 1
        Tree.Nodes.Add("X-Axis")
        Tree.Nodes(i).Nodes.Add("Caption Visibility")
        Tree.Nodes(i).Nodes.Add("Font")
        Tree.Nodes(i).Nodes.Add("Scale")
        Tree.Nodes(i).Nodes.Add("Scale Font")
        Tree.Nodes(i).Nodes.Add("Text")
        i = i + 1
        Tree.Nodes.Add("Y-Axis")
        Tree.Nodes(i).Nodes.Add("Caption Visibility")
        Tree.Nodes(i).Nodes.Add("Font")
        Tree.Nodes(i).Nodes.Add("Scale")
        Tree.Nodes(i).Nodes.Add("Scale Font")
        Tree.Nodes(i).Nodes.Add("Text")
        'I loop through the main nodes and set the index to 0 and then loop through the children and set the index to 1 and selectedIndex to 2
        Dim n As TreeNode
        Dim nn As TreeNode
        For Each n In Tree.Nodes
            n.ImageIndex = 0
            For Each nn In n.Nodes
                nn.ImageIndex = 1
                nn.SelectedImageIndex = 2
            Next nn
        Next n
        Tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' Lets a graph canvas file bring back only the types that FileSave writes into it.
    ''' </summary>
    Private Class GraphCanvasBinder
        Inherits System.Runtime.Serialization.SerializationBinder

        ''' <summary>
        ''' Lists the eight settings classes, the ArrayList holding them, and drawing types such as
        ''' Font, Color and SizeF. A new field type in any settings class must be added here, or
        ''' files holding it will fail to open.
        ''' </summary>
        Private Shared ReadOnly allowedTypes() As Type = {GetType(ArrayList), GetType(InteractionGraph), GetType(Title), GetType(Axis), GetType(Legend), GetType(ChartArea), GetType(InteractionLines), GetType(StatisticalOutput), _
            GetType(Font), GetType(FontStyle), GetType(GraphicsUnit), GetType(Color), GetType(SizeF)}

        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            Dim t As Type
            For Each t In allowedTypes
                ' Matches by full type name only. assemblyName is not checked.
                If t.FullName = typeName Then Return t
            Next
            ' Any other type stops deserialization here, and FileOpenGraph shows the message.
            Throw New System.Runtime.Serialization.SerializationException("A graph canvas cannot hold the type " & typeName & ".")
        End Function
    End Class

End Class
