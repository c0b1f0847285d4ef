<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer As System.Timers.Timer
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents picOut As System.Windows.Forms.PictureBox


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.Timer = New System.Timers.Timer
        Me.picSource = New System.Windows.Forms.PictureBox
        Me.picOut = New System.Windows.Forms.PictureBox
        CType(Me.Timer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.SynchronizingObject = Me
        '
        'picSource
        '
        Me.picSource.Image = CType(resources.GetObject("picSource.Image"), System.Drawing.Image)
        Me.picSource.Location = New System.Drawing.Point(0, 0)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(300, 1200)
        Me.picSource.TabIndex = 0
        Me.picSource.TabStop = False
        '
        'picOut
        '
        Me.picOut.BackColor = System.Drawing.Color.Black
        Me.picOut.Location = New System.Drawing.Point(0, 0)
        Me.picOut.Name = "picOut"
        Me.picOut.Size = New System.Drawing.Size(300, 150)
        Me.picOut.TabIndex = 1
        Me.picOut.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(298, 148)
        Me.ControlBox = False
        Me.Controls.Add(Me.picOut)
        Me.Controls.Add(Me.picSource)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.Timer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
