Public Class Form1

    Private Sub ButtonOpen_Click(sender As Object, e As EventArgs) Handles ButtonOpen.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then ReadDataFile(OpenFileDialog1.FileName)
    End Sub

    ''' <summary>
    ''' Reads the numbers of a plain text file, separated by spaces, tabs or line breaks, into x and
    ''' nx, with xi(t) = t + 1 as the series' axis.
    ''' </summary>
    Sub ReadDataFile(ByVal path As String)
        Dim words() As String = IO.File.ReadAllText(path).Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        Dim t As Integer
        nx = words.Length
        ReDim x(nx - 1), xi(nx - 1)
        For t = 0 To nx - 1
            x(t) = Double.Parse(words(t), Globalization.CultureInfo.InvariantCulture)
            xi(t) = t + 1
        Next t
        DataFileOpened = 1
        LabelFile.Text = IO.Path.GetFileName(path) & "   nx = " & nx
    End Sub

    Private Sub ButtonGraph_Click(sender As Object, e As EventArgs) Handles ButtonGraph.Click
        Dim xmin, xmax, ymin, ymax As Double
        ' An axis whose two boxes both hold numbers uses them as its limits (option 1), else its
        ' limits are found from the data (option 0).
        Dim GraphLimitsOptionx As Integer = If(Double.TryParse(TextBoxXMin.Text, xmin) And Double.TryParse(TextBoxXMax.Text, xmax), 1, 0)
        Dim GraphLimitsOptiony As Integer = If(Double.TryParse(TextBoxYMin.Text, ymin) And Double.TryParse(TextBoxYMax.Text, ymax), 1, 0)
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim G As Graphics = Graphics.FromImage(bmp)
        ConstructGraph(G, x, xi, nx, GraphLimitsOptionx, xmin, xmax, GraphLimitsOptiony, ymin, ymax, PictureBox1)
        G.Dispose()
        PictureBox1.Image = bmp
    End Sub

    ''' <summary>
    ''' ACF writes the moments and autocorrelations of the series, PACF the autocorrelations and
    ''' partial autocorrelations with their standard errors and t-ratios.
    ''' </summary>
    Private Sub ButtonACFPACF_Click(sender As Object, e As EventArgs) Handles ButtonACF.Click, ButtonPACF.Click
        Dim nacm As Integer = CInt(TextBoxMaxLag.Text)
        ' pacfn reads a(1) even when na is 0.
        Dim a(Math.Max(nacm, 1)) As Double
        Dim na, nk, k As Integer
        Dim mean, sd, var, t, chi As Double
        Dim parato(,), ap(,) As Double
        Dim results As New System.Text.StringBuilder()
        acfn(x, nx, nacm, a, na, mean, sd, var, t, chi, nk)
        If sender Is ButtonACF Then
            results.AppendLine("nx = " & nx)
            results.AppendLine("mean = " & Format(mean, "0.0000"))
            results.AppendLine("sd = " & Format(sd, "0.0000"))
            results.AppendLine("var = " & Format(var, "0.0000"))
            results.AppendLine("t = " & Format(t, "0.0000"))
            results.AppendLine("chi = " & Format(chi, "0.0000") & "   nk = " & nk)
            results.AppendLine("lag      acf")
            For k = 1 To na
                results.AppendLine(k.ToString().PadLeft(3) & Format(a(k), "0.0000").PadLeft(9))
            Next k
        Else
            pacfn(a, na, nx, na, parato, ap, na)
            results.AppendLine("lag      acf       se        t     pacf       se        t")
            For k = 1 To na
                results.Append(k.ToString().PadLeft(3))
                For Each value As Double In {ap(0, k - 1), ap(1, k - 1), ap(2, k - 1), parato(0, k - 1), parato(1, k - 1), parato(2, k - 1)}
                    results.Append(Format(value, "0.0000").PadLeft(9))
                Next value
                results.AppendLine()
            Next k
        End If
        TextBoxResults.Text = results.ToString()
    End Sub
End Class
