''' <summary>
''' About box that replays an eight-frame picture strip and scrolls a 25-pixel band of credits
''' across the lower part of each frame. A click or key press closes it.
''' </summary>
Public Class frmAbout

    '--- Create new graphics objects for scrolling ------------------------------
    Dim g As Graphics                                    'A graphics object
    ''' <summary>
    ''' g2 draws each frame into the off-screen bitmap bit, and g then copies the finished frame to
    ''' picOut in one step, so no half-drawn frame is shown.
    ''' </summary>
    Dim g2 As Graphics                                   'A second graphics object
    Dim g3 As Graphics                                   'A third graphics object
    Dim bit As Bitmap                                    'A bitmap object
    ''' <summary>
    ''' Holds all the credit text; its 235-pixel height sets how long one scroll cycle lasts.
    ''' </summary>
    Dim bit2 As Bitmap                                   'A second bitmap object
    Dim f As New Font("Tahoma", 7, FontStyle.Bold)       'Create a font
    Dim f2 As New Font("Tahoma", 7, FontStyle.Regular)   'for the scrollers
    Dim b As New SolidBrush(Color.FromArgb(156, 156, 156)) 'Create a brush
    Dim s As String                                      'Used to set scrolling text
    ''' <summary>
    ''' Frame index into picSource, always 0 to 7.
    ''' </summary>
    Dim i As Integer                                     'Used in scrolling
    ''' <summary>
    ''' Top row of the 25-pixel credit window in bit2, always 0 to 209.
    ''' </summary>
    Dim j As Integer                                     'Used in scrolling
    '----------------------------------------------------------------------------

    Private Sub Timer_Elapsed( _
                  ByVal sender As Object, _
                  ByVal e As System.Timers.ElapsedEventArgs _
                        ) Handles Timer.Elapsed
        'This routine blits one stripe

        'A blitting move is extremely fast, especially when using NET.Graphics
        '--- Graphic Instructions ----------------------------------------------'
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)

        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)

        'Parameter 2 - Destination on g2
        'Format:      new rectangle(Location(upper left): X,Y ; Size : X2,Y2)

        On Error Resume Next
        '--- Create the scrolling box ------------------------------------------'
        'Next, draw the scrolling rectangle (locations are relative to source!!
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        g2.DrawImage(picSource.Image, New Rectangle(0, 0, 300, 150), New Rectangle(0, i * 150, 300, 150), GraphicsUnit.Pixel)

        '--- Blit the scrolling box over the image -----------------------------'
        'This draws the scrolling bitmap.
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        g2.DrawImage(bit2, New Rectangle(0, 120, 300, 25), New Rectangle(0, j, 300, 25), GraphicsUnit.Pixel)

        '--- Blit the scrolling bitmap from memory into the display picturebox --'
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        g.DrawImage(bit, New Rectangle(0, 0, 300, 150), New Rectangle(0, 0, 300, 150), GraphicsUnit.Pixel)

        '--- Increment the counter to the next stripe --------------------------'
        i = i + 1
        ' picSource is 1200 pixels tall, eight frames of 150 each; i = 3 shows rows 450 to 599.
        If i = 8 Then i = 0
        j = j + 1
        ' Wraps at 235 - 25 = 210, so the window never reads past the bottom of bit2.
        If j = bit2.Height - 25 Then j = 0

    End Sub

    Private Sub frmAbout_Load( _
                 ByVal sender As Object, _
                 ByVal e As System.EventArgs _
                        ) Handles MyBase.Load
        'This Sub is called when the form is first loaded.

        On Error Resume Next
        '--- Set up the display grapphic ---------------------------------------'
        g = Me.picOut.CreateGraphics
        ' bit must exist before the first tick, because Elapsed draws into it through g2.
        bit = New Bitmap(300, 150, g)
        g2 = Graphics.FromImage(bit) '--- Create a graphics object -- bit ----'

        ' Must run after g is set, since bit2 takes its resolution from g, and before the timer
        ' starts, since Elapsed reads bit2.Height.
        Call SetupScrollBitmap()

        '--- Start the scroll --------------------------------------------------'
        Timer.Enabled = True

    End Sub

    Private Sub SetupScrollBitmap()
        'This Sub sets up the scroll bitmap and text

        j = 0

        '--- Draw all the text -------------------------------------------------'
        bit2 = New Bitmap(300, 235, g) 'Create a bitmap object
        g3 = Graphics.FromImage(bit2) 'Create a graphics object -- bit2

        s = "Version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
        If Not (Registered) Then
            s = s & "  UNREGISTERED"
        End If
        ' Lines sit between y 25 and 195; a new line must stay inside bit2's 235 rows or it is cut
        ' off.
        g3.DrawString(s, f2, b, 6, 25)

        s = "By: Alex R. Morgan"
        g3.DrawString(s, f, b, 6, 50)

        s = "Copyright (c) 2006. All Rights Reserved."
        g3.DrawString(s, f2, b, 6, 75)

        s = "SPSS is a trademark of SPSS, Inc."
        g3.DrawString(s, f2, b, 6, 100)

        s = "Excel is a trademark of Microsoft Corporation"
        g3.DrawString(s, f2, b, 6, 115)

        s = "Special thanks to:"
        g3.DrawString(s, f2, b, 6, 140)

        s = "    Chris Walker"
        g3.DrawString(s, f2, b, 6, 155)

        s = "    Pat Reed"
        g3.DrawString(s, f2, b, 6, 170)

        s = "10,820 lines of fully managed code in this version!"
        g3.DrawString(s, f2, b, 6, 195)

    End Sub

    Private Sub picOut_Click( _
                   ByVal sender As Object, _
                   ByVal e As System.EventArgs _
                        ) Handles picOut.Click
        'This Sub is called upon clicking the About form.

        On Error Resume Next
        ' The timer is stopped before Close so no tick draws onto picOut while the form is torn
        ' down; DoEvents lets already queued messages run first.
        Timer.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        Me.Close()
    End Sub

    Private Sub frmAbout_KeyPress( _
                   ByVal sender As Object, _
                   ByVal e As System.Windows.Forms.KeyPressEventArgs _
                        ) Handles MyBase.KeyPress
        'This Sub is called upon pressing a key on the keyboard
        'to exit the splash screen (About Form).

        On Error Resume Next
        ' Same shutdown order as a click.
        Timer.Enabled = False
        System.Windows.Forms.Application.DoEvents()
        Me.Close()
    End Sub

End Class
