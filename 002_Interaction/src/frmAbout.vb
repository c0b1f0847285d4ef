''' <summary>
''' About box that replays an eight-frame picture strip and scrolls a 25-pixel band of credits
''' across the lower part of each frame. A click or key press closes it.
''' </summary>
Public Class frmAbout

    '--- Create new graphics objects for scrolling ------------------------------
    Dim outGraphics As Graphics
    ''' <summary>
    ''' frameGraphics draws each frame into the off-screen bitmap frame, and outGraphics then copies
    ''' the finished frame to picOut in one step, so no half-drawn frame is shown.
    ''' </summary>
    Dim frameGraphics As Graphics
    Dim creditsGraphics As Graphics
    Dim frame As Bitmap
    ''' <summary>
    ''' Holds all the credit text; its 235-pixel height sets how long one scroll cycle lasts.
    ''' </summary>
    Dim credits As Bitmap
    Dim boldFont As New Font("Tahoma", 7, FontStyle.Bold)
    Dim regularFont As New Font("Tahoma", 7, FontStyle.Regular) 'for the scrollers
    Dim textBrush As New SolidBrush(Color.FromArgb(156, 156, 156))
    Dim s As String                                      'Used to set scrolling text
    ''' <summary>
    ''' Frame index into picSource, always 0 to 7.
    ''' </summary>
    Dim frameIndex As Integer                            'Used in scrolling
    ''' <summary>
    ''' Top row of the 25-pixel credit window in credits, always 0 to 209.
    ''' </summary>
    Dim creditsTop As Integer                            'Used in scrolling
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

        'Parameter 2 - Destination on frameGraphics
        'Format:      new rectangle(Location(upper left): X,Y ; Size : X2,Y2)

        On Error Resume Next
        '--- Create the scrolling box ------------------------------------------'
        'Next, draw the scrolling rectangle (locations are relative to source!!
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        frameGraphics.DrawImage(picSource.Image, New Rectangle(0, 0, 300, 150), New Rectangle(0, frameIndex * 150, 300, 150), GraphicsUnit.Pixel)

        '--- Blit the scrolling box over the image -----------------------------'
        'This draws the scrolling bitmap.
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        frameGraphics.DrawImage(credits, New Rectangle(0, 120, 300, 25), New Rectangle(0, creditsTop, 300, 25), GraphicsUnit.Pixel)

        '--- Blit the scrolling bitmap from memory into the display picturebox --'
        'Draw Source Bitmap on destination bitmap using source :  = (destination x,destination y)
        'Parameter 1 - Source Bitmap : (Source X,Source Y)-(Source X2,Source Y2)
        outGraphics.DrawImage(frame, New Rectangle(0, 0, 300, 150), New Rectangle(0, 0, 300, 150), GraphicsUnit.Pixel)

        '--- Increment the counter to the next stripe --------------------------'
        frameIndex = frameIndex + 1
        ' picSource is 1200 pixels tall, eight frames of 150 each; frameIndex = 3 shows rows 450 to
        ' 599.
        If frameIndex = 8 Then frameIndex = 0
        creditsTop = creditsTop + 1
        ' Wraps at 235 - 25 = 210, so the window never reads past the bottom of credits.
        If creditsTop = credits.Height - 25 Then creditsTop = 0

    End Sub

    Private Sub frmAbout_Load( _
                 ByVal sender As Object, _
                 ByVal e As System.EventArgs _
                        ) Handles MyBase.Load
        'This Sub is called when the form is first loaded.

        On Error Resume Next
        '--- Set up the display grapphic ---------------------------------------'
        outGraphics = Me.picOut.CreateGraphics
        ' frame must exist before the first tick, because Elapsed draws into it through
        ' frameGraphics.
        frame = New Bitmap(300, 150, outGraphics)
        frameGraphics = Graphics.FromImage(frame) '--- Create a graphics object -- frame ----'

        ' Must run after outGraphics is set, since credits takes its resolution from outGraphics, and
        ' before the timer starts, since Elapsed reads credits.Height.
        Call SetupScrollBitmap()

        '--- Start the scroll --------------------------------------------------'
        Timer.Enabled = True

    End Sub

    Private Sub SetupScrollBitmap()
        'This Sub sets up the scroll bitmap and text

        creditsTop = 0

        '--- Draw all the text -------------------------------------------------'
        credits = New Bitmap(300, 235, outGraphics) 'Create a bitmap object
        creditsGraphics = Graphics.FromImage(credits) 'Create a graphics object -- credits

        s = "Version " & Application.ProductVersion.Substring(0, Application.ProductVersion.LastIndexOf("."))
        If Not (Registered) Then
            s = s & "  UNREGISTERED"
        End If
        ' Lines sit between y 25 and 195; a new line must stay inside the 235 rows of credits or it is cut
        ' off.
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 25)

        s = "By: Alex R. Morgan"
        creditsGraphics.DrawString(s, boldFont, textBrush, 6, 50)

        s = "Copyright (c) 2006. All Rights Reserved."
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 75)

        s = "SPSS is a trademark of SPSS, Inc."
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 100)

        s = "Excel is a trademark of Microsoft Corporation"
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 115)

        s = "Special thanks to:"
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 140)

        s = "    Chris Walker"
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 155)

        s = "    Pat Reed"
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 170)

        s = "10,820 lines of fully managed code in this version!"
        creditsGraphics.DrawString(s, regularFont, textBrush, 6, 195)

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
