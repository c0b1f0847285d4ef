Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblColor4 As System.Windows.Forms.Label
    Friend WithEvents lblColor3 As System.Windows.Forms.Label
    Friend WithEvents lblColor2 As System.Windows.Forms.Label
    Friend WithEvents lblColor1 As System.Windows.Forms.Label
    Friend WithEvents lblColor0 As System.Windows.Forms.Label
    Friend WithEvents lblColorText As System.Windows.Forms.Label
    Friend WithEvents btnApplyColor As System.Windows.Forms.Button
    Friend WithEvents lblTitleColor As System.Windows.Forms.Label
    Friend WithEvents PanelEmpty As System.Windows.Forms.Panel
    Friend WithEvents PanelGraph As System.Windows.Forms.Panel
    Friend WithEvents Graph As System.Windows.Forms.PictureBox
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents PanelText As System.Windows.Forms.Panel
    Friend WithEvents txtText As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelText As System.Windows.Forms.Button
    Friend WithEvents btnApplyText As System.Windows.Forms.Button
    Friend WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents PanelVisibility As System.Windows.Forms.Panel
    Friend WithEvents chkVisibility As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelVisibility As System.Windows.Forms.Button
    Friend WithEvents btnApplyVisibility As System.Windows.Forms.Button
    Friend WithEvents lblVisibility As System.Windows.Forms.Label
    Friend WithEvents PanelFont As System.Windows.Forms.Panel
    Friend WithEvents chkFontItalic As System.Windows.Forms.CheckBox
    Friend WithEvents chkFontBold As System.Windows.Forms.CheckBox
    Friend WithEvents cboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboFont As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelFont As System.Windows.Forms.Button
    Friend WithEvents btnApplyFont As System.Windows.Forms.Button
    Friend WithEvents lblFont As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents MenuView As System.Windows.Forms.MenuItem
    Friend WithEvents MenuViewInteractionGraph As System.Windows.Forms.MenuItem
    Friend WithEvents MenuViewStatisticalOutput As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFilePrintStatisticalOutput As System.Windows.Forms.MenuItem
    Friend WithEvents txtStatisticalOutput As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarFilePrintStatisticalOutput As System.Windows.Forms.ToolBarButton
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
End Class
