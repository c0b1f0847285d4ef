Imports System.Data.SqlClient

Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblILColor5 As System.Windows.Forms.Label
    Friend WithEvents lblILColor4 As System.Windows.Forms.Label
    Friend WithEvents lblILColor3 As System.Windows.Forms.Label
    Friend WithEvents lblILColor2 As System.Windows.Forms.Label
    Friend WithEvents lblILColor1 As System.Windows.Forms.Label
    Friend WithEvents lblILColor0 As System.Windows.Forms.Label
    Friend WithEvents lblColorCurrentText As System.Windows.Forms.Label
    Friend WithEvents btnApplyILColor As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents PanelScale As System.Windows.Forms.Panel
    Friend WithEvents txtScaleNumberOfDecimals As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleIncrement As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMin As System.Windows.Forms.TextBox
    Friend WithEvents txtScaleMax As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCancelScale As System.Windows.Forms.Button
    Friend WithEvents btnApplyScale As System.Windows.Forms.Button
    Friend WithEvents lblScale As System.Windows.Forms.Label
    Friend WithEvents PanelLegendItemText As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboLegendItemText As System.Windows.Forms.ComboBox
    Friend WithEvents txtLegendItemText As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelLegendItemText As System.Windows.Forms.Button
    Friend WithEvents btnApplyLegendItemText As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelInteractionLineStyle As System.Windows.Forms.Panel
    Friend WithEvents cboILWidth As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblILStyle4 As System.Windows.Forms.Label
    Friend WithEvents lblILStyle3 As System.Windows.Forms.Label
    Friend WithEvents lblILStyle2 As System.Windows.Forms.Label
    Friend WithEvents lblILStyle1 As System.Windows.Forms.Label

End Class
