Module Module1
    Public nx, nz, nxt As Integer
    Public DataFileOpened As Integer = 0
    Public x(), z(), xt(), xi(), zi() As Double

    ''' <summary>
    ''' Draws xx against xxi as connected segments scaled to the picture box. Option values other
    ''' than 0 or 1 leave that axis's limits at 0.
    ''' </summary>
    Sub ConstructGraph(ByRef G As System.Drawing.Graphics, ByVal xx() As Double, ByVal xxi() As Double, ByVal nobs As Integer,
   ByVal GraphLimitsOptionx As Integer, ByVal xmin1 As Double, ByVal xmax1 As Double, ByVal GraphLimitsOptiony As Integer, ByVal ymin1 As Double, ByVal ymax1 As Double, ByVal PictureBox1 As System.Windows.Forms.PictureBox)
        If DataFileOpened = 0 Then
            MsgBox("No data have been read from a file. Open a data file.")
            Exit Sub
        End If

        G.DrawRectangle(Pens.Black, 0, 0, PictureBox1.Width - 1, PictureBox1.Height - 1)

        Dim pn As New System.Drawing.Pen(Color.Black, 1)
        Dim iPB1W As Integer = PictureBox1.Size.Width
        Dim iPB1H As Integer = PictureBox1.Size.Height

        Dim xmax, xmin, ymax, ymin As Double
        Dim t, i As Integer
        Dim XTo, YTo As Integer
        Dim XFrom, YFrom As Integer
        '
        'First find max and min
        '
        'If GraphLimitsOption is 1, the user's own graph limits are used
        'If GraphLimitsOption is 0, the program will find the maxs and mins (the default)
        '
        If GraphLimitsOptionx = 0 Then
            xmax = xxi(0)
            xmin = xxi(0)
            ' Automatic limits scan the first nobs points, so both arrays must have at least nobs
            ' elements.
            For i = 0 To nobs - 1
                If (xxi(i) > xmax) Then xmax = xxi(i)
                If (xxi(i) < xmin) Then xmin = xxi(i)
            Next i
            ' A single point has no range, so it is centred in limits one either side of it.
            If xmax = xmin Then
                xmin = xmin - 1
                xmax = xmax + 1
            End If
        End If
        If GraphLimitsOptionx = 1 Then
            xmax = xmax1
            xmin = xmin1
        End If

        If GraphLimitsOptiony = 0 Then
            ymax = xx(0)
            ymin = xx(0)
            For i = 0 To nobs - 1
                If (xx(i) > ymax) Then ymax = xx(i)
                If (xx(i) < ymin) Then ymin = xx(i)
            Next i
            ' A series whose values are all equal is drawn across the middle.
            If ymax = ymin Then
                ymin = ymin - 1
                ymax = ymax + 1
            End If
        End If
        If GraphLimitsOptiony = 1 Then
            ymin = ymin1
            ymax = ymax1
        End If

        XTo = 0
        ' The first segment starts at the left edge, at the height of xx(0), and runs to the first
        ' point.
        YTo = CInt((xx(0) - ymin) / (ymax - ymin) * iPB1H)
        For t = 0 To nobs - 1
            XFrom = XTo
            YFrom = YTo
            XTo = CInt((xxi(t) - xmin) / (xmax - xmin) * iPB1W)
            YTo = CInt((xx(t) - ymin) / (ymax - ymin) * iPB1H)
            ' Pixel rows grow downward, so heights are subtracted from iPB1H. For height 200 with
            ' limits 0 to 10, a value of 2.5 maps to 50 and is drawn at row 150.
            G.DrawLine(pn, XFrom, iPB1H - YFrom, XTo, iPB1H - YTo)
        Next t
        pn.Dispose()
    End Sub

End Module
