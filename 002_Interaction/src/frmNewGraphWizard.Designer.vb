<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewGraphWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelStep1 As System.Windows.Forms.Panel
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents lblLoadingData As System.Windows.Forms.Label
    Friend WithEvents lblLoadStatus As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As SmoothProgressBar.SmoothProgressBar
    Friend WithEvents PanelSelectExcelWorksheet As System.Windows.Forms.Panel
    Friend WithEvents chkReadVariableNamesFromFirstRow As System.Windows.Forms.CheckBox
    Friend WithEvents btnSEWOK As System.Windows.Forms.Button
    Friend WithEvents btnSEWCancel As System.Windows.Forms.Button
    Friend WithEvents cboWorksheets As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PanelOpenTabDelimited As System.Windows.Forms.Panel
    Friend WithEvents btnTDOK As System.Windows.Forms.Button
    Friend WithEvents btnTDCancel As System.Windows.Forms.Button
    Friend WithEvents chkReadVariableNamesFromFirstRow2 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelStep2 As System.Windows.Forms.Panel
    Friend WithEvents optMissingValues1 As System.Windows.Forms.RadioButton
    Friend WithEvents optMissingValues2 As System.Windows.Forms.RadioButton
    Friend WithEvents txtMissing As System.Windows.Forms.TextBox
    Friend WithEvents optMissingValues3 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar2 As SmoothProgressBar.SmoothProgressBar
    Friend WithEvents lblMissingValues As System.Windows.Forms.Label
    Friend WithEvents PanelStep3 As System.Windows.Forms.Panel
    Friend WithEvents lstAvailableVariables As System.Windows.Forms.ListBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDependent As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lstCovariates As System.Windows.Forms.ListBox
    Friend WithEvents lblIndependent As System.Windows.Forms.Label
    Friend WithEvents lblModerator As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnDependent As System.Windows.Forms.Button
    Friend WithEvents btnIndependent As System.Windows.Forms.Button
    Friend WithEvents btnModerator As System.Windows.Forms.Button
    Friend WithEvents btnCovariates As System.Windows.Forms.Button
    Friend WithEvents PanelStep5_0 As System.Windows.Forms.Panel
    Friend WithEvents lblPanelStep5_0 As System.Windows.Forms.Label
    Friend WithEvents lblDichotomous0 As System.Windows.Forms.Label
    Friend WithEvents lblDichotomous1 As System.Windows.Forms.Label
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents PictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PanelTitle As System.Windows.Forms.Panel
    Friend WithEvents PanelStep5_1 As System.Windows.Forms.Panel
    Friend WithEvents lblPanelStep5_1 As System.Windows.Forms.Label
    Friend WithEvents lstAvailableValues As System.Windows.Forms.ListBox
    Friend WithEvents lstSelectedValues As System.Windows.Forms.ListBox
    Friend WithEvents lblProcessingData As System.Windows.Forms.Label
    Friend WithEvents btnSelectValue As System.Windows.Forms.Button
    Friend WithEvents PanelStep6 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar3 As SmoothProgressBar.SmoothProgressBar
    Friend WithEvents imgDone As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmNewGraphWizard))
        Me.PanelStep1 = New System.Windows.Forms.Panel
        Me.ProgressBar = New SmoothProgressBar.SmoothProgressBar
        Me.lblLoadStatus = New System.Windows.Forms.Label
        Me.lblLoadingData = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.lblFile = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.PanelSelectExcelWorksheet = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSEWOK = New System.Windows.Forms.Button
        Me.btnSEWCancel = New System.Windows.Forms.Button
        Me.cboWorksheets = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkReadVariableNamesFromFirstRow = New System.Windows.Forms.CheckBox
        Me.PanelOpenTabDelimited = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnTDOK = New System.Windows.Forms.Button
        Me.btnTDCancel = New System.Windows.Forms.Button
        Me.chkReadVariableNamesFromFirstRow2 = New System.Windows.Forms.CheckBox
        Me.PanelStep2 = New System.Windows.Forms.Panel
        Me.lblMissingValues = New System.Windows.Forms.Label
        Me.ProgressBar2 = New SmoothProgressBar.SmoothProgressBar
        Me.txtMissing = New System.Windows.Forms.TextBox
        Me.optMissingValues3 = New System.Windows.Forms.RadioButton
        Me.optMissingValues2 = New System.Windows.Forms.RadioButton
        Me.optMissingValues1 = New System.Windows.Forms.RadioButton
        Me.PanelStep3 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCovariates = New System.Windows.Forms.Button
        Me.btnModerator = New System.Windows.Forms.Button
        Me.btnIndependent = New System.Windows.Forms.Button
        Me.btnDependent = New System.Windows.Forms.Button
        Me.lstCovariates = New System.Windows.Forms.ListBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblModerator = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblIndependent = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblDependent = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lstAvailableVariables = New System.Windows.Forms.ListBox
        Me.PanelStep5_0 = New System.Windows.Forms.Panel
        Me.lblDichotomous1 = New System.Windows.Forms.Label
        Me.lblDichotomous0 = New System.Windows.Forms.Label
        Me.lblPanelStep5_0 = New System.Windows.Forms.Label
        Me.lblStep = New System.Windows.Forms.Label
        Me.PictureBox = New System.Windows.Forms.PictureBox
        Me.PanelTitle = New System.Windows.Forms.Panel
        Me.PanelStep5_1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnSelectValue = New System.Windows.Forms.Button
        Me.lstSelectedValues = New System.Windows.Forms.ListBox
        Me.lstAvailableValues = New System.Windows.Forms.ListBox
        Me.lblPanelStep5_1 = New System.Windows.Forms.Label
        Me.PanelStep6 = New System.Windows.Forms.Panel
        Me.imgDone = New System.Windows.Forms.PictureBox
        Me.ProgressBar3 = New SmoothProgressBar.SmoothProgressBar
        Me.lblProcessingData = New System.Windows.Forms.Label
        Me.PanelStep1.SuspendLayout()
        Me.PanelSelectExcelWorksheet.SuspendLayout()
        Me.PanelOpenTabDelimited.SuspendLayout()
        Me.PanelStep2.SuspendLayout()
        Me.PanelStep3.SuspendLayout()
        Me.PanelStep5_0.SuspendLayout()
        Me.PanelTitle.SuspendLayout()
        Me.PanelStep5_1.SuspendLayout()
        Me.PanelStep6.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelStep1
        '
        Me.PanelStep1.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep1.Controls.Add(Me.ProgressBar)
        Me.PanelStep1.Controls.Add(Me.lblLoadStatus)
        Me.PanelStep1.Controls.Add(Me.lblLoadingData)
        Me.PanelStep1.Controls.Add(Me.btnBrowse)
        Me.PanelStep1.Controls.Add(Me.lblFile)
        Me.PanelStep1.Controls.Add(Me.Label2)
        Me.PanelStep1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep1.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep1.Name = "PanelStep1"
        Me.PanelStep1.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep1.TabIndex = 2
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(12, 96)
        Me.ProgressBar.Maximum = 100
        Me.ProgressBar.Minimum = 0
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.ProgressBarColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ProgressBar.Size = New System.Drawing.Size(280, 20)
        Me.ProgressBar.TabIndex = 10
        Me.ProgressBar.Value = 0
        Me.ProgressBar.Visible = False
        '
        'lblLoadStatus
        '
        Me.lblLoadStatus.ForeColor = System.Drawing.Color.Black
        Me.lblLoadStatus.Location = New System.Drawing.Point(15, 144)
        Me.lblLoadStatus.Name = "lblLoadStatus"
        Me.lblLoadStatus.Size = New System.Drawing.Size(272, 16)
        Me.lblLoadStatus.TabIndex = 8
        Me.lblLoadStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadStatus.Visible = False
        '
        'lblLoadingData
        '
        Me.lblLoadingData.ForeColor = System.Drawing.Color.Black
        Me.lblLoadingData.Location = New System.Drawing.Point(16, 120)
        Me.lblLoadingData.Name = "lblLoadingData"
        Me.lblLoadingData.Size = New System.Drawing.Size(272, 16)
        Me.lblLoadingData.TabIndex = 7
        Me.lblLoadingData.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblLoadingData.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnBrowse.Location = New System.Drawing.Point(222, 48)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(70, 20)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "&Browse..."
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFile.ForeColor = System.Drawing.Color.White
        Me.lblFile.Location = New System.Drawing.Point(40, 22)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(252, 20)
        Me.lblFile.TabIndex = 1
        Me.lblFile.Text = " << no file selected >>"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "File:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnNext.Enabled = False
        Me.btnNext.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.Black
        Me.btnNext.Location = New System.Drawing.Point(232, 296)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(80, 24)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "&Next  >>"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(148, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Cancel"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "SPSS Data Files (*.sav)|*.sav|Excel Files (*.xls)|*.xls|Tab-Delimited Data File (" & _
            "*.dat)|*.dat"
        Me.OpenFileDialog.Title = "Select Data Source"
        '
        'PanelSelectExcelWorksheet
        '
        Me.PanelSelectExcelWorksheet.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelSelectExcelWorksheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.Label4)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.Label3)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.btnSEWOK)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.btnSEWCancel)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.cboWorksheets)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.Label1)
        Me.PanelSelectExcelWorksheet.Controls.Add(Me.chkReadVariableNamesFromFirstRow)
        Me.PanelSelectExcelWorksheet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelSelectExcelWorksheet.Location = New System.Drawing.Point(8, 96)
        Me.PanelSelectExcelWorksheet.Name = "PanelSelectExcelWorksheet"
        Me.PanelSelectExcelWorksheet.Size = New System.Drawing.Size(304, 192)
        Me.PanelSelectExcelWorksheet.TabIndex = 5
        Me.PanelSelectExcelWorksheet.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(304, 1)
        Me.Label4.TabIndex = 12
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 24)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Open Excel Data Source"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSEWOK
        '
        Me.btnSEWOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnSEWOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSEWOK.ForeColor = System.Drawing.Color.Black
        Me.btnSEWOK.Location = New System.Drawing.Point(218, 120)
        Me.btnSEWOK.Name = "btnSEWOK"
        Me.btnSEWOK.Size = New System.Drawing.Size(70, 20)
        Me.btnSEWOK.TabIndex = 9
        Me.btnSEWOK.Text = "&OK"
        '
        'btnSEWCancel
        '
        Me.btnSEWCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnSEWCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSEWCancel.ForeColor = System.Drawing.Color.Black
        Me.btnSEWCancel.Location = New System.Drawing.Point(144, 120)
        Me.btnSEWCancel.Name = "btnSEWCancel"
        Me.btnSEWCancel.Size = New System.Drawing.Size(70, 20)
        Me.btnSEWCancel.TabIndex = 10
        Me.btnSEWCancel.Text = "&Cancel"
        '
        'cboWorksheets
        '
        Me.cboWorksheets.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.cboWorksheets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWorksheets.ForeColor = System.Drawing.Color.White
        Me.cboWorksheets.Location = New System.Drawing.Point(112, 85)
        Me.cboWorksheets.Name = "cboWorksheets"
        Me.cboWorksheets.Size = New System.Drawing.Size(176, 21)
        Me.cboWorksheets.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Select Worksheet:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkReadVariableNamesFromFirstRow
        '
        Me.chkReadVariableNamesFromFirstRow.Checked = True
        Me.chkReadVariableNamesFromFirstRow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReadVariableNamesFromFirstRow.ForeColor = System.Drawing.Color.Black
        Me.chkReadVariableNamesFromFirstRow.Location = New System.Drawing.Point(16, 56)
        Me.chkReadVariableNamesFromFirstRow.Name = "chkReadVariableNamesFromFirstRow"
        Me.chkReadVariableNamesFromFirstRow.Size = New System.Drawing.Size(264, 16)
        Me.chkReadVariableNamesFromFirstRow.TabIndex = 6
        Me.chkReadVariableNamesFromFirstRow.Text = "&Read variable names from the first row of data."
        '
        'PanelOpenTabDelimited
        '
        Me.PanelOpenTabDelimited.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelOpenTabDelimited.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelOpenTabDelimited.Controls.Add(Me.Label5)
        Me.PanelOpenTabDelimited.Controls.Add(Me.Label6)
        Me.PanelOpenTabDelimited.Controls.Add(Me.btnTDOK)
        Me.PanelOpenTabDelimited.Controls.Add(Me.btnTDCancel)
        Me.PanelOpenTabDelimited.Controls.Add(Me.chkReadVariableNamesFromFirstRow2)
        Me.PanelOpenTabDelimited.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelOpenTabDelimited.Location = New System.Drawing.Point(8, 96)
        Me.PanelOpenTabDelimited.Name = "PanelOpenTabDelimited"
        Me.PanelOpenTabDelimited.Size = New System.Drawing.Size(304, 192)
        Me.PanelOpenTabDelimited.TabIndex = 6
        Me.PanelOpenTabDelimited.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(0, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 1)
        Me.Label5.TabIndex = 12
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(280, 24)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Open Tab-Delimited Data Source"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTDOK
        '
        Me.btnTDOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnTDOK.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDOK.ForeColor = System.Drawing.Color.Black
        Me.btnTDOK.Location = New System.Drawing.Point(216, 88)
        Me.btnTDOK.Name = "btnTDOK"
        Me.btnTDOK.Size = New System.Drawing.Size(70, 20)
        Me.btnTDOK.TabIndex = 9
        Me.btnTDOK.Text = "&OK"
        '
        'btnTDCancel
        '
        Me.btnTDCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.btnTDCancel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTDCancel.ForeColor = System.Drawing.Color.Black
        Me.btnTDCancel.Location = New System.Drawing.Point(142, 88)
        Me.btnTDCancel.Name = "btnTDCancel"
        Me.btnTDCancel.Size = New System.Drawing.Size(70, 20)
        Me.btnTDCancel.TabIndex = 10
        Me.btnTDCancel.Text = "&Cancel"
        '
        'chkReadVariableNamesFromFirstRow2
        '
        Me.chkReadVariableNamesFromFirstRow2.Checked = True
        Me.chkReadVariableNamesFromFirstRow2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReadVariableNamesFromFirstRow2.ForeColor = System.Drawing.Color.Black
        Me.chkReadVariableNamesFromFirstRow2.Location = New System.Drawing.Point(16, 56)
        Me.chkReadVariableNamesFromFirstRow2.Name = "chkReadVariableNamesFromFirstRow2"
        Me.chkReadVariableNamesFromFirstRow2.Size = New System.Drawing.Size(264, 16)
        Me.chkReadVariableNamesFromFirstRow2.TabIndex = 6
        Me.chkReadVariableNamesFromFirstRow2.Text = "&Read variable names from the first row of data."
        '
        'PanelStep2
        '
        Me.PanelStep2.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep2.Controls.Add(Me.lblMissingValues)
        Me.PanelStep2.Controls.Add(Me.ProgressBar2)
        Me.PanelStep2.Controls.Add(Me.txtMissing)
        Me.PanelStep2.Controls.Add(Me.optMissingValues3)
        Me.PanelStep2.Controls.Add(Me.optMissingValues2)
        Me.PanelStep2.Controls.Add(Me.optMissingValues1)
        Me.PanelStep2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep2.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep2.Name = "PanelStep2"
        Me.PanelStep2.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep2.TabIndex = 7
        Me.PanelStep2.Visible = False
        '
        'lblMissingValues
        '
        Me.lblMissingValues.ForeColor = System.Drawing.Color.Black
        Me.lblMissingValues.Location = New System.Drawing.Point(15, 120)
        Me.lblMissingValues.Name = "lblMissingValues"
        Me.lblMissingValues.Size = New System.Drawing.Size(272, 16)
        Me.lblMissingValues.TabIndex = 12
        Me.lblMissingValues.Text = "Processing Missing Values..."
        Me.lblMissingValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMissingValues.Visible = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(11, 96)
        Me.ProgressBar2.Maximum = 100
        Me.ProgressBar2.Minimum = 0
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.ProgressBarColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ProgressBar2.Size = New System.Drawing.Size(280, 20)
        Me.ProgressBar2.TabIndex = 11
        Me.ProgressBar2.Value = 0
        Me.ProgressBar2.Visible = False
        '
        'txtMissing
        '
        Me.txtMissing.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.txtMissing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMissing.Enabled = False
        Me.txtMissing.ForeColor = System.Drawing.Color.White
        Me.txtMissing.Location = New System.Drawing.Point(240, 63)
        Me.txtMissing.MaxLength = 8
        Me.txtMissing.Name = "txtMissing"
        Me.txtMissing.Size = New System.Drawing.Size(52, 21)
        Me.txtMissing.TabIndex = 3
        Me.txtMissing.Tag = "-999999"
        Me.txtMissing.Text = "-999999"
        Me.txtMissing.WordWrap = False
        '
        'optMissingValues3
        '
        Me.optMissingValues3.ForeColor = System.Drawing.Color.Black
        Me.optMissingValues3.Location = New System.Drawing.Point(8, 64)
        Me.optMissingValues3.Name = "optMissingValues3"
        Me.optMissingValues3.Size = New System.Drawing.Size(256, 16)
        Me.optMissingValues3.TabIndex = 2
        Me.optMissingValues3.Text = "Missing values are indicated by this number:"
        '
        'optMissingValues2
        '
        Me.optMissingValues2.ForeColor = System.Drawing.Color.Black
        Me.optMissingValues2.Location = New System.Drawing.Point(8, 40)
        Me.optMissingValues2.Name = "optMissingValues2"
        Me.optMissingValues2.Size = New System.Drawing.Size(256, 16)
        Me.optMissingValues2.TabIndex = 1
        Me.optMissingValues2.Text = "Missing values are indicated by an empty field"
        '
        'optMissingValues1
        '
        Me.optMissingValues1.Checked = True
        Me.optMissingValues1.ForeColor = System.Drawing.Color.Black
        Me.optMissingValues1.Location = New System.Drawing.Point(8, 16)
        Me.optMissingValues1.Name = "optMissingValues1"
        Me.optMissingValues1.Size = New System.Drawing.Size(256, 16)
        Me.optMissingValues1.TabIndex = 0
        Me.optMissingValues1.TabStop = True
        Me.optMissingValues1.Text = "There are no missing values in my data"
        '
        'PanelStep3
        '
        Me.PanelStep3.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep3.Controls.Add(Me.Label9)
        Me.PanelStep3.Controls.Add(Me.btnCovariates)
        Me.PanelStep3.Controls.Add(Me.btnModerator)
        Me.PanelStep3.Controls.Add(Me.btnIndependent)
        Me.PanelStep3.Controls.Add(Me.btnDependent)
        Me.PanelStep3.Controls.Add(Me.lstCovariates)
        Me.PanelStep3.Controls.Add(Me.Label13)
        Me.PanelStep3.Controls.Add(Me.lblModerator)
        Me.PanelStep3.Controls.Add(Me.Label11)
        Me.PanelStep3.Controls.Add(Me.lblIndependent)
        Me.PanelStep3.Controls.Add(Me.Label10)
        Me.PanelStep3.Controls.Add(Me.lblDependent)
        Me.PanelStep3.Controls.Add(Me.Label8)
        Me.PanelStep3.Controls.Add(Me.Label7)
        Me.PanelStep3.Controls.Add(Me.lstAvailableVariables)
        Me.PanelStep3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep3.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep3.Name = "PanelStep3"
        Me.PanelStep3.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep3.TabIndex = 8
        Me.PanelStep3.Visible = False
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(16, 177)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(272, 16)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "NOTE:  The interaction term will be computed automatically."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCovariates
        '
        Me.btnCovariates.ForeColor = System.Drawing.Color.Black
        Me.btnCovariates.Location = New System.Drawing.Point(137, 134)
        Me.btnCovariates.Name = "btnCovariates"
        Me.btnCovariates.Size = New System.Drawing.Size(30, 20)
        Me.btnCovariates.TabIndex = 20
        Me.btnCovariates.Text = ">>"
        '
        'btnModerator
        '
        Me.btnModerator.ForeColor = System.Drawing.Color.Black
        Me.btnModerator.Location = New System.Drawing.Point(137, 96)
        Me.btnModerator.Name = "btnModerator"
        Me.btnModerator.Size = New System.Drawing.Size(30, 20)
        Me.btnModerator.TabIndex = 19
        Me.btnModerator.Text = ">>"
        '
        'btnIndependent
        '
        Me.btnIndependent.ForeColor = System.Drawing.Color.Black
        Me.btnIndependent.Location = New System.Drawing.Point(137, 56)
        Me.btnIndependent.Name = "btnIndependent"
        Me.btnIndependent.Size = New System.Drawing.Size(30, 20)
        Me.btnIndependent.TabIndex = 18
        Me.btnIndependent.Text = ">>"
        '
        'btnDependent
        '
        Me.btnDependent.ForeColor = System.Drawing.Color.Black
        Me.btnDependent.Location = New System.Drawing.Point(137, 17)
        Me.btnDependent.Name = "btnDependent"
        Me.btnDependent.Size = New System.Drawing.Size(30, 20)
        Me.btnDependent.TabIndex = 17
        Me.btnDependent.Text = ">>"
        '
        'lstCovariates
        '
        Me.lstCovariates.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstCovariates.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstCovariates.ForeColor = System.Drawing.Color.White
        Me.lstCovariates.Location = New System.Drawing.Point(170, 134)
        Me.lstCovariates.Name = "lstCovariates"
        Me.lstCovariates.Size = New System.Drawing.Size(120, 41)
        Me.lstCovariates.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(170, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Covariate(s):"
        '
        'lblModerator
        '
        Me.lblModerator.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblModerator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblModerator.ForeColor = System.Drawing.Color.White
        Me.lblModerator.Location = New System.Drawing.Point(170, 96)
        Me.lblModerator.Name = "lblModerator"
        Me.lblModerator.Size = New System.Drawing.Size(120, 20)
        Me.lblModerator.TabIndex = 14
        Me.lblModerator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(170, 81)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(128, 16)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Moderator (Interaction):"
        '
        'lblIndependent
        '
        Me.lblIndependent.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblIndependent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIndependent.ForeColor = System.Drawing.Color.White
        Me.lblIndependent.Location = New System.Drawing.Point(170, 56)
        Me.lblIndependent.Name = "lblIndependent"
        Me.lblIndependent.Size = New System.Drawing.Size(120, 20)
        Me.lblIndependent.TabIndex = 12
        Me.lblIndependent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(170, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 16)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Independent (X-Axis):"
        '
        'lblDependent
        '
        Me.lblDependent.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDependent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDependent.ForeColor = System.Drawing.Color.White
        Me.lblDependent.Location = New System.Drawing.Point(170, 17)
        Me.lblDependent.Name = "lblDependent"
        Me.lblDependent.Size = New System.Drawing.Size(120, 20)
        Me.lblDependent.TabIndex = 10
        Me.lblDependent.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(170, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 16)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Dependent (Y-Axis):"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 15)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Available Variables:"
        '
        'lstAvailableVariables
        '
        Me.lstAvailableVariables.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstAvailableVariables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAvailableVariables.ForeColor = System.Drawing.Color.White
        Me.lstAvailableVariables.Location = New System.Drawing.Point(14, 17)
        Me.lstAvailableVariables.Name = "lstAvailableVariables"
        Me.lstAvailableVariables.Size = New System.Drawing.Size(120, 158)
        Me.lstAvailableVariables.TabIndex = 0
        '
        'PanelStep5_0
        '
        Me.PanelStep5_0.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep5_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep5_0.Controls.Add(Me.lblDichotomous1)
        Me.PanelStep5_0.Controls.Add(Me.lblDichotomous0)
        Me.PanelStep5_0.Controls.Add(Me.lblPanelStep5_0)
        Me.PanelStep5_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep5_0.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep5_0.Name = "PanelStep5_0"
        Me.PanelStep5_0.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep5_0.TabIndex = 10
        Me.PanelStep5_0.Visible = False
        '
        'lblDichotomous1
        '
        Me.lblDichotomous1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDichotomous1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDichotomous1.ForeColor = System.Drawing.Color.White
        Me.lblDichotomous1.Location = New System.Drawing.Point(96, 104)
        Me.lblDichotomous1.Name = "lblDichotomous1"
        Me.lblDichotomous1.Size = New System.Drawing.Size(112, 20)
        Me.lblDichotomous1.TabIndex = 26
        Me.lblDichotomous1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDichotomous0
        '
        Me.lblDichotomous0.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblDichotomous0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDichotomous0.ForeColor = System.Drawing.Color.White
        Me.lblDichotomous0.Location = New System.Drawing.Point(96, 80)
        Me.lblDichotomous0.Name = "lblDichotomous0"
        Me.lblDichotomous0.Size = New System.Drawing.Size(112, 20)
        Me.lblDichotomous0.TabIndex = 25
        Me.lblDichotomous0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPanelStep5_0
        '
        Me.lblPanelStep5_0.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanelStep5_0.ForeColor = System.Drawing.Color.Black
        Me.lblPanelStep5_0.Location = New System.Drawing.Point(16, 8)
        Me.lblPanelStep5_0.Name = "lblPanelStep5_0"
        Me.lblPanelStep5_0.Size = New System.Drawing.Size(272, 68)
        Me.lblPanelStep5_0.TabIndex = 24
        '
        'lblStep
        '
        Me.lblStep.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lblStep.Font = New System.Drawing.Font("Tahoma", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep.ForeColor = System.Drawing.Color.White
        Me.lblStep.Location = New System.Drawing.Point(72, 72)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(240, 18)
        Me.lblStep.TabIndex = 3
        Me.lblStep.Text = "Step 1: Select Data Source"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox
        '
        Me.PictureBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.PictureBox.Image = CType(resources.GetObject("PictureBox.Image"), System.Drawing.Image)
        Me.PictureBox.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(318, 90)
        Me.PictureBox.TabIndex = 1
        Me.PictureBox.TabStop = False
        '
        'PanelTitle
        '
        Me.PanelTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.PanelTitle.Controls.Add(Me.lblStep)
        Me.PanelTitle.Controls.Add(Me.PictureBox)
        Me.PanelTitle.Location = New System.Drawing.Point(0, 0)
        Me.PanelTitle.Name = "PanelTitle"
        Me.PanelTitle.Size = New System.Drawing.Size(376, 90)
        Me.PanelTitle.TabIndex = 1
        '
        'PanelStep5_1
        '
        Me.PanelStep5_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep5_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep5_1.Controls.Add(Me.Label14)
        Me.PanelStep5_1.Controls.Add(Me.Label12)
        Me.PanelStep5_1.Controls.Add(Me.btnSelectValue)
        Me.PanelStep5_1.Controls.Add(Me.lstSelectedValues)
        Me.PanelStep5_1.Controls.Add(Me.lstAvailableValues)
        Me.PanelStep5_1.Controls.Add(Me.lblPanelStep5_1)
        Me.PanelStep5_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep5_1.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep5_1.Name = "PanelStep5_1"
        Me.PanelStep5_1.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep5_1.TabIndex = 11
        Me.PanelStep5_1.Visible = False
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(176, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 13)
        Me.Label14.TabIndex = 30
        Me.Label14.Text = "Selected Values:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 13)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Available Values:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnSelectValue
        '
        Me.btnSelectValue.Enabled = False
        Me.btnSelectValue.ForeColor = System.Drawing.Color.Black
        Me.btnSelectValue.Location = New System.Drawing.Point(136, 124)
        Me.btnSelectValue.Name = "btnSelectValue"
        Me.btnSelectValue.Size = New System.Drawing.Size(30, 20)
        Me.btnSelectValue.TabIndex = 27
        Me.btnSelectValue.Text = ">>"
        '
        'lstSelectedValues
        '
        Me.lstSelectedValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstSelectedValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstSelectedValues.ForeColor = System.Drawing.Color.White
        Me.lstSelectedValues.Location = New System.Drawing.Point(176, 88)
        Me.lstSelectedValues.Name = "lstSelectedValues"
        Me.lstSelectedValues.Size = New System.Drawing.Size(120, 93)
        Me.lstSelectedValues.TabIndex = 26
        '
        'lstAvailableValues
        '
        Me.lstAvailableValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lstAvailableValues.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstAvailableValues.ForeColor = System.Drawing.Color.White
        Me.lstAvailableValues.Location = New System.Drawing.Point(8, 88)
        Me.lstAvailableValues.Name = "lstAvailableValues"
        Me.lstAvailableValues.Size = New System.Drawing.Size(120, 93)
        Me.lstAvailableValues.TabIndex = 25
        '
        'lblPanelStep5_1
        '
        Me.lblPanelStep5_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPanelStep5_1.ForeColor = System.Drawing.Color.Black
        Me.lblPanelStep5_1.Location = New System.Drawing.Point(8, 16)
        Me.lblPanelStep5_1.Name = "lblPanelStep5_1"
        Me.lblPanelStep5_1.Size = New System.Drawing.Size(288, 40)
        Me.lblPanelStep5_1.TabIndex = 24
        Me.lblPanelStep5_1.Text = "Please select which values of 'Var(ModeratorIndex).Name ' you would like to use t" & _
            "o draw the interaction graph:"
        '
        'PanelStep6
        '
        Me.PanelStep6.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.PanelStep6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStep6.Controls.Add(Me.imgDone)
        Me.PanelStep6.Controls.Add(Me.ProgressBar3)
        Me.PanelStep6.Controls.Add(Me.lblProcessingData)
        Me.PanelStep6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStep6.Location = New System.Drawing.Point(8, 96)
        Me.PanelStep6.Name = "PanelStep6"
        Me.PanelStep6.Size = New System.Drawing.Size(304, 192)
        Me.PanelStep6.TabIndex = 12
        Me.PanelStep6.Visible = False
        '
        'imgDone
        '
        Me.imgDone.Image = CType(resources.GetObject("imgDone.Image"), System.Drawing.Image)
        Me.imgDone.Location = New System.Drawing.Point(8, 116)
        Me.imgDone.Name = "imgDone"
        Me.imgDone.Size = New System.Drawing.Size(280, 72)
        Me.imgDone.TabIndex = 32
        Me.imgDone.TabStop = False
        Me.imgDone.Visible = False
        '
        'ProgressBar3
        '
        Me.ProgressBar3.Location = New System.Drawing.Point(11, 64)
        Me.ProgressBar3.Maximum = 100
        Me.ProgressBar3.Minimum = 0
        Me.ProgressBar3.Name = "ProgressBar3"
        Me.ProgressBar3.ProgressBarColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ProgressBar3.Size = New System.Drawing.Size(280, 20)
        Me.ProgressBar3.TabIndex = 31
        Me.ProgressBar3.Value = 0
        '
        'lblProcessingData
        '
        Me.lblProcessingData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcessingData.ForeColor = System.Drawing.Color.Black
        Me.lblProcessingData.Location = New System.Drawing.Point(16, 88)
        Me.lblProcessingData.Name = "lblProcessingData"
        Me.lblProcessingData.Size = New System.Drawing.Size(272, 13)
        Me.lblProcessingData.TabIndex = 30
        Me.lblProcessingData.Text = "Processing Data... Please Wait."
        Me.lblProcessingData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmNewGraphWizard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(320, 328)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.PanelTitle)
        Me.Controls.Add(Me.PanelStep6)
        Me.Controls.Add(Me.PanelStep5_1)
        Me.Controls.Add(Me.PanelStep5_0)
        Me.Controls.Add(Me.PanelStep3)
        Me.Controls.Add(Me.PanelStep2)
        Me.Controls.Add(Me.PanelOpenTabDelimited)
        Me.Controls.Add(Me.PanelSelectExcelWorksheet)
        Me.Controls.Add(Me.PanelStep1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewGraphWizard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Interaction!"
        Me.TopMost = True
        Me.PanelStep1.ResumeLayout(False)
        Me.PanelSelectExcelWorksheet.ResumeLayout(False)
        Me.PanelOpenTabDelimited.ResumeLayout(False)
        Me.PanelStep2.ResumeLayout(False)
        Me.PanelStep3.ResumeLayout(False)
        Me.PanelStep5_0.ResumeLayout(False)
        Me.PanelTitle.ResumeLayout(False)
        Me.PanelStep5_1.ResumeLayout(False)
        Me.PanelStep6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
