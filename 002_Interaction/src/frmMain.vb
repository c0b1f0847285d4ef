' Declares the main window form, whose constructor builds its controls through InitializeComponent
' and whose Dispose releases the component container before the base form cleans up. The control
' fields hold menus, toolbar buttons, image lists, file dialogs, tab pages and setting panels as
' WithEvents references, so methods of this class can bind to their events with Handles clauses. A
' second group of public fields creates the graph, title, axes, legend, chart area, lines and
' statistical output objects once per form instance. Any code holding the form can read or replace
' them. Two private fields start empty: a text box reference set to Nothing and a flag set to
' False.
Option Strict On
Option Explicit On 
Imports System.ComponentModel
Imports System.Drawing.Graphics
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Field initializers run right after the base constructor call and before InitializeComponent,
    ''' so the chart objects below already exist when the controls are built. Each control field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The disposing argument is True when Dispose is called from code and False when it is called
    ''' from the finalizer. Managed components are released only in the True case, while the base
    ''' call runs in both cases so the form's own resources are freed.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso short-circuits, so components.Dispose is skipped when no container was ever
        ' assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Stays Nothing until assigned, which is why Dispose checks it before releasing it.
    ''' </summary>
    Private components As IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new object to one of these fields detaches the Handles
    ''' subscriptions from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents MenuFile As MenuItem
    Friend WithEvents MenuEdit As MenuItem
    Friend WithEvents MenuHelp As MenuItem
    Friend WithEvents MenuFileNew As MenuItem
    Friend WithEvents MenuFileOpen As MenuItem
    Friend WithEvents MenuItem1 As MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents ToolBar As System.Windows.Forms.ToolBar
    Friend WithEvents ToolBarFileNew As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarFileOpen As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarFileSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarS1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents MenuFileExportGraph As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarFileExportGraph As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarEditCut As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarEditCopy As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarEditPaste As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarEditDelete As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarS2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageListTree As System.Windows.Forms.ImageList
    Friend WithEvents MenuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuEditDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ImageListInteractionLines As System.Windows.Forms.ImageList
    Friend WithEvents ImageListFonts As System.Windows.Forms.ImageList
    Friend WithEvents MenuHelpOnlineHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarOnlineHelp As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents MenuHelpRegisterNow As System.Windows.Forms.MenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PanelInteractionLineColor As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboILColor As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelILColor As System.Windows.Forms.Button
    Friend WithEvents lblILColorCurrent As System.Windows.Forms.Label
    ''' <summary>
    ''' These numbered labels run from 15 down to 6, while the matching lblColor set further down
    ''' runs down to 5.
    ''' </summary>
    Friend WithEvents lblILColor15 As System.Windows.Forms.Label
    Friend WithEvents lblILColor14 As System.Windows.Forms.Label
    Friend WithEvents lblILColor13 As System.Windows.Forms.Label
    Friend WithEvents lblILColor12 As System.Windows.Forms.Label
    Friend WithEvents lblILColor11 As System.Windows.Forms.Label
    Friend WithEvents lblILColor10 As System.Windows.Forms.Label
    Friend WithEvents lblILColor9 As System.Windows.Forms.Label
    Friend WithEvents lblILColor8 As System.Windows.Forms.Label
    Friend WithEvents lblILColor7 As System.Windows.Forms.Label
    Friend WithEvents lblILColor6 As System.Windows.Forms.Label
    Friend WithEvents lblILStyle0 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboILStyle As System.Windows.Forms.ComboBox
    Friend WithEvents btnCancelILStyle As System.Windows.Forms.Button
    Friend WithEvents lblILStyleCurrent As System.Windows.Forms.Label
    Friend WithEvents lblILStyleCurrentText As System.Windows.Forms.Label
    Friend WithEvents btnApplyILStyle As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents PanelAntialiasing As System.Windows.Forms.Panel
    Friend WithEvents chkAntialias As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelAntialiasing As System.Windows.Forms.Button
    Friend WithEvents btnApplyAntialiasing As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PanelSize As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancelSize As System.Windows.Forms.Button
    Friend WithEvents btnApplySize As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelBorder As System.Windows.Forms.Panel
    Friend WithEvents chkBorder As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelBorder As System.Windows.Forms.Button
    Friend WithEvents btnApplyBorder As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PanelColor As System.Windows.Forms.Panel
    Friend WithEvents btnColorCancel As System.Windows.Forms.Button
    Friend WithEvents lblColorCurrent As System.Windows.Forms.Label
    Friend WithEvents lblColor15 As System.Windows.Forms.Label
    Friend WithEvents lblColor14 As System.Windows.Forms.Label
    Friend WithEvents lblColor13 As System.Windows.Forms.Label
    Friend WithEvents lblColor12 As System.Windows.Forms.Label
    Friend WithEvents lblColor11 As System.Windows.Forms.Label
    Friend WithEvents lblColor10 As System.Windows.Forms.Label
    Friend WithEvents lblColor9 As System.Windows.Forms.Label
    Friend WithEvents lblColor8 As System.Windows.Forms.Label
    Friend WithEvents lblColor7 As System.Windows.Forms.Label
    Friend WithEvents lblColor6 As System.Windows.Forms.Label
    Friend WithEvents lblColor5 As System.Windows.Forms.Label
    Friend WithEvents MenuFileSave As MenuItem

#End Region

    ''' <summary>
    ''' These are public instance fields, so each form gets its own set, and code outside the class
    ''' can replace an object outright. Replacing one leaves any other reference to the old object
    ''' pointing at the old instance.
    ''' </summary>
    Public iGraph As New InteractionGraph
    Public title As New Title
    Public xAxis As New Axis
    ''' <summary>
    ''' The two axes are separate instances of the same type, so a change to one does not reach the
    ''' other.
    ''' </summary>
    Public yAxis As New Axis
    Public legend As New Legend
    Public chartArea As New ChartArea
    Public lines As New InteractionLines
    Public statisticalOutput As New StatisticalOutput

    ''' <summary>
    ''' Starts as Nothing, so any use before it is assigned raises NullReferenceException.
    ''' </summary>
    Private currentTextBox As TextBox
    ''' <summary>
    ''' The explicit False matches the Boolean default, so the form starts out unmodified.
    ''' </summary>
    Private modified As Boolean = False
    Private r As New frmRegistrationCode
End Class
