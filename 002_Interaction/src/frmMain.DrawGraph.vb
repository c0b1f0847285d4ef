Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Graph Stuff"

    Private Sub DrawGraph() 'sub to draw the graph
        Dim gr As Graphics 'used as a pointer to the bitmap graphic
        Dim graphBitmap As Bitmap 'used as a pointer to the bitmap image
        Dim iBrush As Brush 'brush used to draw text and shapes
        ' The bitmap takes its resolution from the Graph control's graphics.
        Dim graphControlGraphics As Graphics = Graph.CreateGraphics
        graphBitmap = New Bitmap(iGraph.Size.Width, iGraph.Size.Height, graphControlGraphics) 'set the image to blank bitmap
        graphControlGraphics.Dispose()
        gr = Graphics.FromImage(graphBitmap) 'set the graphic to the blank image
        iBrush = New SolidBrush(iGraph.BackColor)
        Dim iPen As Pen = New Pen(Color.Black, 1)
        Dim i, j, k, aint, bint, LeftInt, TopInt As Integer
        ' iFnt is reused: first the legend width, then the legend row position, then the y label
        ' column width.
        Dim iFnt, iMarkerLineWidth, iLegOffset, iOffset As Integer
        Dim bStarted As Boolean

        Dim sCon As Double
        Dim sSlope As Double
        Dim xStep As Double
        Dim X, Y As Double
        Dim dblStartX, dblStartY, dblEndX, dblEndY As Double

        Dim fCString As String
        ' Tick length in pixels, also the gap between ticks and the scale labels.
        Dim tickLength As Integer = 6

        gr.Clear(Color.White) 'clear the screen
        gr.ResetTransform() 'clear any previous matrix translations
        'resize the container
        Graph.Width = iGraph.Size.Width
        Graph.Height = iGraph.Size.Height
        'get the back color
        gr.FillRectangle(iBrush, 0, 0, iGraph.Size.Width, iGraph.Size.Height)

        'draw the border
        If iGraph.Border Then gr.DrawRectangle(iPen, 0, 0, iGraph.Size.Width - 1, iGraph.Size.Height - 1)
        'draw the title
        If title.Visible Then
            'get back font
            iBrush = New SolidBrush(Color.Black)
            'test to see if we need to wrap the lables text. Get the size of the font first
            title.Size = gr.MeasureString(title.Text, title.Font)
            If title.Size.Width > graphBitmap.Width Then
                'need to wrap the text
                Dim astr() As String
                astr = title.Text.Split(" ")
                Dim strManipulator As String = ""
                For d As Integer = 0 To astr.Length - 1
                    Dim fs As SizeF
                    fs = gr.MeasureString(strManipulator & astr(d), title.Font)
                    If fs.Width > graphBitmap.Width Then
                        gr.DrawString(Trim(strManipulator), title.Font, iBrush, Convert.ToInt32((graphBitmap.Width - gr.MeasureString(Trim(strManipulator), title.Font).Width) / 2), 0)
                        ' The second line takes the rest of the text after the words already
                        ' fitted, and is not wrapped again however long it is.
                        strManipulator = title.Text.Substring(strManipulator.Length)
                        gr.DrawString(Trim(strManipulator), title.Font, iBrush, Convert.ToInt32((graphBitmap.Width - gr.MeasureString(Trim(strManipulator), title.Font).Width) / 2), title.Size.Height)
                        ' Doubling the height reserves two lines so the y caption, legend and
                        ' chart area are laid out below both.
                        title.Size = New SizeF(title.Size.Width, title.Size.Height * 2)
                        Exit For
                    Else
                        strManipulator = strManipulator & astr(d) & " "
                    End If
                Next
            Else
                gr.DrawString(title.Text, title.Font, New SolidBrush(Color.Black), Convert.ToInt32((graphBitmap.Width - title.Size.Width) / 2), 0)
            End If
        End If
        'draw the x axis
        If xAxis.Visible Then
            'get back font
            iBrush = New SolidBrush(Color.Black)
            'test to see if we need to wrap the lables text. Get the size of the font first
            xAxis.Size = gr.MeasureString(xAxis.Text, xAxis.Font)
            ' The rotated y caption takes a column as wide as its text height on the left, so the
            ' x caption is centred in the width to its right.
            If yAxis.Visible Then
                yAxis.Size = gr.MeasureString(yAxis.Text, yAxis.Font)
                aint = yAxis.Size.Height
            Else
                aint = 0
            End If

            If xAxis.Size.Width > (graphBitmap.Width - aint) Then
                'need to wrap the text
                Dim astr() As String
                astr = xAxis.Text.Split(" ")
                Dim strManipulator As String = ""
                For d As Integer = 0 To astr.Length - 1
                    Dim fs As SizeF
                    fs = gr.MeasureString(strManipulator & astr(d), xAxis.Font)
                    If fs.Width > (graphBitmap.Width - aint) Then
                        ' When wrapped, the first line sits two text heights above the bottom edge
                        ' and the rest one height above.
                        gr.DrawString(Trim(strManipulator), xAxis.Font, iBrush, aint + Convert.ToInt32((graphBitmap.Width - aint - gr.MeasureString(Trim(strManipulator), xAxis.Font).Width) / 2), graphBitmap.Height - (xAxis.Size.Height * 2))
                        strManipulator = xAxis.Text.Substring(strManipulator.Length)
                        gr.DrawString(Trim(strManipulator), xAxis.Font, iBrush, aint + Convert.ToInt32((graphBitmap.Width - aint - gr.MeasureString(Trim(strManipulator), xAxis.Font).Width) / 2), graphBitmap.Height - (xAxis.Size.Height))
                        xAxis.Size = New SizeF(xAxis.Size.Width, xAxis.Size.Height * 2)
                        Exit For
                    Else
                        strManipulator = strManipulator & astr(d) & " "
                    End If
                Next
            Else
                gr.DrawString(xAxis.Text, xAxis.Font, iBrush, aint + Convert.ToInt32((graphBitmap.Width - aint - xAxis.Size.Width) / 2), graphBitmap.Height - (xAxis.Size.Height))
            End If

        End If
        'draw the y axsis
        If yAxis.Visible Then
            'get back font
            iBrush = New SolidBrush(Color.Black)
            'test to see if we need to wrap the lables text. Get the size of the font first
            yAxis.Size = gr.MeasureString(yAxis.Text, yAxis.Font)
            'subtract the x axis and title if either are set
            If xAxis.Visible Then
                ' The y caption is centred in the height left between the title and the x caption,
                ' so this block must run after both have stored their sizes, including any doubled
                ' height from wrapping.
                aint = xAxis.Size.Height
            Else
                aint = 0
            End If
            If title.Visible Then
                bint = title.Size.Height
            Else
                bint = 0
            End If

            If yAxis.Size.Width > (graphBitmap.Height - aint - bint) Then
                'need to wrap the text
                Dim astr() As String
                astr = yAxis.Text.Split(" ")
                Dim strManipulator As String = ""

                For d As Integer = 0 To astr.Length - 1
                    Dim fs As SizeF
                    fs = gr.MeasureString(strManipulator & astr(d), yAxis.Font)
                    If fs.Width > (graphBitmap.Height - aint - bint) Then
                        ' The origin is moved to the lower end of the centred caption and rotated
                        ' -90 degrees so the text reads bottom to top; e.g. height 400, x caption
                        ' 20, title 30 and text 150 wide put the origin at y 280.
                        gr.TranslateTransform(0, graphBitmap.Height - aint - Convert.ToInt32(((graphBitmap.Height - aint - bint) - gr.MeasureString(Trim(strManipulator), yAxis.Font).Width) / 2))
                        gr.RotateTransform(-90)
                        gr.DrawString(Trim(strManipulator), yAxis.Font, iBrush, 0, 0)
                        strManipulator = yAxis.Text.Substring(strManipulator.Length)

                        ' Transforms accumulate, so the rotation is cleared before the second line
                        ' is placed one text height to the right.
                        gr.ResetTransform()
                        gr.TranslateTransform(yAxis.Size.Height, graphBitmap.Height - aint - Convert.ToInt32(((graphBitmap.Height - aint - bint) - gr.MeasureString(Trim(strManipulator), yAxis.Font).Width) / 2))
                        gr.RotateTransform(-90)
                        gr.DrawString(Trim(strManipulator), yAxis.Font, iBrush, 0, 0)
                        yAxis.Size = New SizeF(yAxis.Size.Width, yAxis.Size.Height * 2)
                        Exit For
                    Else
                        strManipulator = strManipulator & astr(d) & " "
                    End If
                Next
            Else
                gr.ResetTransform()
                gr.TranslateTransform(0, graphBitmap.Height - aint - Convert.ToInt32(((graphBitmap.Height - aint - bint) - yAxis.Size.Width) / 2))
                gr.RotateTransform(-90)
                gr.DrawString(yAxis.Text, yAxis.Font, iBrush, 0, 0)
            End If
        End If
        'draw to legend
        If legend.Visible Then
            Dim iTextSize As SizeF
            'determine what the width of the legend is
            iBrush = New SolidBrush(Color.Black)
            iTextSize = gr.MeasureString(legend.TitleText, legend.TitleFont) 'set the size of the text block
            iFnt = iTextSize.Width
            ' The marker is at least 24 pixels long and grows to 8 times the widest line width.
            ' The legend width is the larger of its title and the widest marker plus caption, plus
            ' an 8 pixel margin.
            iMarkerLineWidth = 24
            For i = 0 To legend.ItemCount - 1
                'draw the marker line
                If 8 * lines.LineWidth(i) > iMarkerLineWidth Then
                    iMarkerLineWidth = 8 * lines.LineWidth(i)
                End If
            Next
            For i = 0 To legend.ItemCount - 1
                'compare the size of the string in the in loop to the current size
                iTextSize = gr.MeasureString(CStr(legend.Item(i)), legend.ItemFont)
                If iTextSize.Width + iMarkerLineWidth + 2 > iFnt Then
                    iFnt = CInt(iMarkerLineWidth + 2 + (gr.MeasureString(CStr(legend.Item(i)), legend.ItemFont).Width))
                End If
            Next
            'toggle for the margins
            iLegOffset = 8
            iFnt += iLegOffset
            'determine the top coordinate
            If title.Visible And xAxis.Visible Then
                legend.Y = title.Size.Height + iLegOffset
                legend.Size = New SizeF(iFnt, (graphBitmap.Height - title.Size.Height - xAxis.Size.Height - iLegOffset))
            ElseIf title.Visible Then
                legend.Y = title.Size.Height + iLegOffset
                legend.Size = New SizeF(iFnt, (graphBitmap.Height - title.Size.Height - iLegOffset))
            ElseIf xAxis.Visible Then
                legend.Y = iLegOffset
                legend.Size = New SizeF(iFnt, (graphBitmap.Height - xAxis.Size.Height - iLegOffset))
            Else
                legend.Y = iLegOffset
                legend.Size = New SizeF(iFnt, graphBitmap.Height - iLegOffset)
            End If
            'set the left cordinate
            legend.X = graphBitmap.Width - iFnt
            'draw the shape by setting the translation back
            gr.ResetTransform()
            gr.DrawString(legend.TitleText, legend.TitleFont, iBrush, legend.X + Convert.ToInt32((legend.Size.Width - gr.MeasureString(legend.TitleText, legend.TitleFont).Width) / 2), legend.Y)
            ' From here iFnt is the y position of the next legend row, starting 12 pixels below
            ' the legend title.
            iFnt = legend.Y + gr.MeasureString(legend.TitleText, legend.TitleFont).Height + 12
            iLegOffset = 4
            For i = 0 To legend.ItemCount - 1
                'draw line
                iPen = New Pen(Color.Black, 3)
                iPen.Color = lines.LineColor(i)
                iPen.Width = lines.LineWidth(i)
                'set dashstyles
                Select Case lines.LineStyle(i)
                    Case 0
                        iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                    Case 1
                        iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                    Case 2
                        iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                    Case 3
                        iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                    Case 4
                        iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
                End Select
                ' The marker starts 4 pixels inside the legend; the caption follows 2 pixels after
                ' it, raised 7 pixels above the marker's y.
                gr.DrawLine(iPen, legend.X + iLegOffset, iFnt, legend.X + iLegOffset + iMarkerLineWidth, iFnt)
                'draw the caption
                gr.DrawString(legend.Item(i), legend.ItemFont, iBrush, legend.X + iLegOffset + iMarkerLineWidth + 2, iFnt - 7)
                ' Rows are spaced 1.25 times the caption height.
                iFnt += gr.MeasureString(legend.Item(i), legend.ItemFont).Height * 1.25
            Next
        End If
        'calculate chart area
        iFnt = 0 ' reset the font tracker
        'find the width of the label to take off
        For dblCY As Double = yAxis.ScaleMin To yAxis.ScaleMax Step yAxis.ScaleIncrement
            'set the labesl
            fCString = FormatNumber(dblCY, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False)
            ' The widest y scale label sets the column reserved left of the chart; 10 pixels are
            ' added as a gap.
            If gr.MeasureString(fCString, yAxis.ScaleFont).Width > iFnt Then
                iFnt = gr.MeasureString(fCString, yAxis.ScaleFont).Width
            End If
        Next dblCY
        'address the title offset
        iFnt += 10 'the ten is for an arbitrary offset

        'extra toggle variable
        iLegOffset = 8
        'calculate the top-left postion of the chart draw area
        If title.Visible Then
            chartArea.Y = title.Size.Height + iLegOffset
        Else
            chartArea.Y = iLegOffset
        End If

        If yAxis.Visible Then
            ' Left edge of the chart: rotated y caption thickness, the scale label column and the
            ' 6 pixel tick length.
            chartArea.X = yAxis.Size.Height + iFnt + tickLength
        Else
            chartArea.X = iLegOffset + iFnt + tickLength
        End If
        'Find the width of the draw area based on whether or not it should be wrapped
        If yAxis.Visible And legend.Visible Then
            ' The width mirrors the left edge and leaves the legend width, or an 8 pixel margin,
            ' on the right.
            i = graphBitmap.Width - yAxis.Size.Height - legend.Size.Width - tickLength - iFnt
        ElseIf yAxis.Visible Then
            i = graphBitmap.Width - yAxis.Size.Height - iLegOffset - tickLength - iFnt
        ElseIf legend.Visible Then
            i = graphBitmap.Width - legend.Size.Width - iLegOffset - tickLength - iFnt
        Else
            i = graphBitmap.Width - iLegOffset - iLegOffset - tickLength - iFnt
        End If

        If xAxis.Visible And title.Visible Then
            ' Height left after the x caption, title, an 8 pixel margin, the tick length and one x
            ' scale label line plus 10 pixels.
            chartArea.Size = New SizeF(i, graphBitmap.Height - xAxis.Size.Height - title.Size.Height - iLegOffset - tickLength - (gr.MeasureString("0", xAxis.ScaleFont).Height + 10))
        ElseIf xAxis.Visible Then
            chartArea.Size = New SizeF(i, graphBitmap.Height - xAxis.Size.Height - iLegOffset - tickLength - (gr.MeasureString("0", xAxis.ScaleFont).Height + 10))
        ElseIf title.Visible Then
            chartArea.Size = New SizeF(i, graphBitmap.Height - title.Size.Height - iLegOffset - iLegOffset - tickLength - (gr.MeasureString("0", xAxis.ScaleFont).Height + 10))
        Else
            chartArea.Size = New SizeF(i, graphBitmap.Height - iLegOffset - iLegOffset - tickLength - (gr.MeasureString("0", xAxis.ScaleFont).Height + 10))
        End If
        'draw the area
        iBrush = New SolidBrush(chartArea.BackColor)
        ' The y caption can leave a rotated transform in place; it has to be cleared before any
        ' chart drawing.
        gr.ResetTransform()
        gr.FillRectangle(iBrush, chartArea.X, chartArea.Y, chartArea.Size.Width, chartArea.Size.Height)
        'draw the border
        iPen = New Pen(Color.Black, 2)
        If chartArea.Border Then
            gr.DrawRectangle(iPen, chartArea.X, chartArea.Y, chartArea.Size.Width, chartArea.Size.Height)
        Else
            gr.DrawLine(iPen, chartArea.X, chartArea.Y + chartArea.Size.Height, chartArea.X + chartArea.Size.Width, chartArea.Y + chartArea.Size.Height) 'x axis
            gr.DrawLine(iPen, chartArea.X, chartArea.Y, chartArea.X, chartArea.Y + chartArea.Size.Height) 'y axis
        End If

        'adjust the chart area so we can draw along with the correct x axis
        iLegOffset = 8
        'CALCUALTE HOW MANY TICK MARKS WE NEED AND NOT DRAW OUTSIDE THE CHART AREA
        j = ((xAxis.ScaleMax - xAxis.ScaleMin) / xAxis.ScaleIncrement) + 1
        ' j counts ticks including both ends, e.g. 0 to 100 by 20 gives 6; the range must hold at
        ' least one increment or this divides by zero. Spacing is in whole pixels with an 8 pixel
        ' inset at each end; e.g. width 416 gives 80. Rounding means the last tick need not sit
        ' exactly on the inset.
        iOffset = CInt((chartArea.Size.Width - (iLegOffset * 2)) / (j - 1))
        i = chartArea.X + iLegOffset
        xAxis.ScaleMinLoc = i
        X = xAxis.ScaleMin
        iPen = New Pen(Color.Black, 2)
        iBrush = New SolidBrush(Color.Black)
        For k = 0 To j - 1
            'put in the ticks
            gr.DrawLine(iPen, i, chartArea.Y + chartArea.Size.Height, i, chartArea.Y + chartArea.Size.Height + tickLength)
            'draw the caption to the columns
            aint = i - gr.MeasureString(FormatNumber(X, xAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), xAxis.ScaleFont).Width / 2
            ' Each label is centred under its tick.
            gr.DrawString(FormatNumber(X, xAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), xAxis.ScaleFont, iBrush, aint, chartArea.Y + chartArea.Size.Height + tickLength + 2)
            'incriment x offset
            X = X + xAxis.ScaleIncrement
            ' After the loop this holds the pixel of the last tick, which the plotting uses as the
            ' right end of the scale.
            xAxis.ScaleMaxLoc = i
            i = i + iOffset
        Next k

        'DRAW OUT THE Y AXIS
        j = ((yAxis.ScaleMax - yAxis.ScaleMin) / yAxis.ScaleIncrement) + 1
        iOffset = CInt((chartArea.Size.Height - (iLegOffset * 2)) / (j - 1))
        i = chartArea.Y + iLegOffset
        ' Y ticks run from ScaleMax at the top downwards, so ScaleMaxLoc is the smaller pixel and
        ' ScaleMinLoc ends at the bottom tick.
        yAxis.ScaleMaxLoc = i
        Y = yAxis.ScaleMax
        iPen = New Pen(Color.Black, 2)
        iBrush = New SolidBrush(Color.Black)
        For k = 0 To j - 1
            'put in the ticks
            gr.DrawLine(iPen, chartArea.X - tickLength, i, chartArea.X, i)
            'draw the caption to the rows
            LeftInt = chartArea.X - tickLength - gr.MeasureString(FormatNumber(Y, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), yAxis.ScaleFont).Width
            ' Each label is centred on its tick using the height of "0".
            gr.DrawString(FormatNumber(Y, yAxis.ScaleNumberOfDecimals, TriState.True, TriState.False, TriState.False), yAxis.ScaleFont, iBrush, LeftInt, i - gr.MeasureString("0", yAxis.ScaleFont).Height / 2)
            'incriment the y coordinate
            Y = Y - yAxis.ScaleIncrement
            yAxis.ScaleMinLoc = i
            i = i + iOffset
        Next k

        'PLOT EACH POINT
        For i = 0 To lines.LineCount - 1
            'Test so that we do not draw the line if needed
            If lines.YMin(i) < yAxis.ScaleMin And lines.YMax(i) < yAxis.ScaleMin Then Continue For
            ' A line wholly outside the scales is skipped; the later lines are still drawn.
            If lines.YMin(i) > yAxis.ScaleMax And lines.YMax(i) > yAxis.ScaleMax Then Continue For
            If lines(i) < xAxis.ScaleMin And lines.XMax(i) < xAxis.ScaleMin Then Continue For
            If lines(i) > xAxis.ScaleMax And lines.XMax(i) > xAxis.ScaleMax Then Continue For
            'calculate the slope of the line
            sSlope = (lines.YMax(i) - lines.YMin(i)) / (lines.XMax(i) - lines(i))
            If sSlope = 0 Then
                sCon = lines.YMin(i)
            Else
                sCon = lines.YMin(i) - (sSlope * lines(i))
            End If
            'since i have found anomolies in the routine to determine where to draw
            'the points, this should work better. 
            bStarted = False
            ' Data units per pixel along the x axis, so the walk below samples once per pixel;
            ' e.g. a 0 to 100 scale over 400 pixels gives 0.25.
            xStep = (xAxis.ScaleMax - xAxis.ScaleMin) / (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc)

            ' Walks X one pixel's worth at a time over the part of the line inside the x scale. The
            ' start is the first sample inside the y scale. The end is the last sample before the
            ' line leaves the scale, pulled back half a step, or the last sample if it never leaves.
            For X = Math.Max(CDbl(lines(i)), CDbl(xAxis.ScaleMin)) To Math.Min(CDbl(lines.XMax(i)), CDbl(xAxis.ScaleMax)) Step xStep
                Y = (sSlope * X) + sCon
                'first point?
                If Not bStarted Then
                    If Y >= yAxis.ScaleMin And Y <= yAxis.ScaleMax Then
                        dblStartY = Y
                        dblStartX = X
                        bStarted = True
                    End If
                Else
                    dblEndY = Y
                    dblEndX = X
                    'increase the scale to where it finds out of bounds
                    If Y < yAxis.ScaleMin Then
                        X = X - xStep / 2
                        Y = (sSlope * X) + sCon
                        dblEndY = Y
                        dblEndX = X
                        Exit For
                    ElseIf Y > yAxis.ScaleMax Then
                        X = X - xStep / 2
                        Y = (sSlope * X) + sCon
                        dblEndY = Y
                        dblEndX = X
                        Exit For
                    End If
                End If
            Next X
            ' a line that never comes inside the y scale within the x scale is not drawn
            If Not bStarted Then Continue For

            X = dblStartX - xAxis.ScaleMin
            X = X / (xAxis.ScaleMax - xAxis.ScaleMin)
            ' Maps a data x to pixels by its fraction of the scale; e.g. scale 0 to 100, ticks at
            ' 50 and 450, x = 25 gives 150.
            aint = xAxis.ScaleMinLoc + (X * (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc))

            'calculate next X coordinate
            X = dblEndX - xAxis.ScaleMin
            X = X / (xAxis.ScaleMax - xAxis.ScaleMin)
            bint = xAxis.ScaleMinLoc + (X * (xAxis.ScaleMaxLoc - xAxis.ScaleMinLoc))

            'CALCULATE CURRENT Y-COORDINATE OF LINE
            X = dblStartY - yAxis.ScaleMin
            X = X / (yAxis.ScaleMax - yAxis.ScaleMin)
            ' Screen y grows downward, so the value is measured up from ScaleMinLoc, the bottom
            ' tick; e.g. bottom 400, top 50 and a value halfway up the scale gives 225.
            LeftInt = yAxis.ScaleMinLoc - (X * (yAxis.ScaleMinLoc - yAxis.ScaleMaxLoc))

            'CALCULATE NEXT Y-COORDINATE OF LINE
            X = dblEndY - yAxis.ScaleMin
            X = X / (yAxis.ScaleMax - yAxis.ScaleMin)
            TopInt = yAxis.ScaleMinLoc - (X * (yAxis.ScaleMinLoc - yAxis.ScaleMaxLoc))

            ' The pen left from the y ticks is reused; a LineStyle outside 0 to 4 keeps the dash
            ' style of the previous line.
            iPen.Color = lines.LineColor(i)
            iPen.Width = lines.LineWidth(i)
            'set dashstyles
            Select Case lines.LineStyle(i)
                Case 0
                    iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                Case 1
                    iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                Case 2
                    iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
                Case 3
                    iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                Case 4
                    iPen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDotDot
            End Select
            ' The smoothing mode stays set on the graphics for every later draw.
            If lines.AntiAlias Then
                gr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Else
                gr.SmoothingMode = Drawing2D.SmoothingMode.Default
            End If
            'DRAW TO SCREEN
            gr.DrawLine(iPen, aint, LeftInt, bint, TopInt)
        Next

        ' The control now holds the bitmap, so only the graphics object and the bitmap it
        ' replaced are disposed here.
        Dim previousImage As Image = Graph.Image
        Graph.Image = graphBitmap 'draw to the screen
        If Not previousImage Is Nothing Then previousImage.Dispose()
        'clean up object pointers
        gr.Dispose()
        iBrush.Dispose()
        iPen.Dispose()
        SetCondition(1)
    End Sub

#End Region

End Class
