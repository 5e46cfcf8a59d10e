' Module1's state is global, so all tests stay in this one class and run one after another.
Public Class Form1Tests

    ''' <summary>
    ''' Each call overwrites the same temporary file. ReadDataFile fills Module1's shared nx, x, xi
    ''' and DataFileOpened, which the button clicks then read.
    ''' </summary>
    Private Function OpenForm(ByVal numbers As String) As Form1
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "WindowsApp1.Tests.txt")
        IO.File.WriteAllText(path, numbers)
        Dim form As New Form1()
        form.Show()
        form.ReadDataFile(path)
        Return form
    End Function

    Private Function Drawn(ByVal form As Form1, ByVal xFraction As Double, ByVal yFraction As Double) As Boolean
        Dim box As PictureBox = form.PictureBox1
        Dim image As Bitmap = box.Image
        ' Rows are flipped as in ConstructGraph, so yFraction counts up from the bottom. A new
        ' Bitmap starts fully transparent, so any nonzero alpha means a line crossed that pixel.
        Return image.GetPixel(CInt(xFraction * box.Width), box.Height - CInt(yFraction * box.Height)).A > 0
    End Function

    <Fact>
    Sub OpenReadsTheSeries()
        Using form As Form1 = OpenForm("1 2" & vbTab & "3" & vbCrLf & "4.5" & vbLf & "5")
            Assert.Equal(5, nx)
            Assert.Equal(New Double() {1, 2, 3, 4.5, 5}, x)
            Assert.Equal(New Double() {1, 2, 3, 4, 5}, xi)
            Assert.Equal(1, DataFileOpened)
            Assert.Equal("WindowsApp1.Tests.txt   nx = 5", form.LabelFile.Text)
        End Using
    End Sub

    <Fact>
    Sub GraphScalesToTheData()
        Using form As Form1 = OpenForm("1 2 3 4 5")
            form.ButtonGraph.PerformClick()
            ' Point (3, 3) lies in the middle of limits 1 to 5 on both axes.
            Assert.True(Drawn(form, 0.5, 0.5))
            ' Here the line runs diagonally, so at 0.3 across it sits at 0.3 up, not at 0.6.
            Assert.False(Drawn(form, 0.3, 0.6))
        End Using
        ' A series of equal values, or of one value, is drawn across the middle.
        For Each numbers As String In {"2 2 2", "7"}
            Using form As Form1 = OpenForm(numbers)
                form.ButtonGraph.PerformClick()
                ' For "7" the x limits are 0 to 2, so the only segment runs from the left edge to
                ' the middle and passes through 0.25.
                Assert.True(Drawn(form, 0.25, 0.5))
            End Using
        Next numbers
    End Sub

    <Fact>
    Sub GraphUsesOwnLimitsOnlyWhereBothBoxesHoldNumbers()
        Using form As Form1 = OpenForm("1 2 3 4 5")
            form.TextBoxXMin.Text = "0"
            form.TextBoxXMax.Text = "10"
            form.TextBoxYMin.Text = "0"
            form.TextBoxYMax.Text = "5"
            form.ButtonGraph.PerformClick()
            ' Limits 0 to 10 and 0 to 5 put point (3, 3) at 0.3 across and 0.6 up. Height 0.5
            ' (value 2.5) is reached at 0.25 across, not at 0.5.
            Assert.True(Drawn(form, 0.3, 0.6))
            Assert.False(Drawn(form, 0.5, 0.5))
            ' With y max empty the series' axis goes back to its own limits 1 to 5.
            form.TextBoxYMax.Text = ""
            form.ButtonGraph.PerformClick()
            Assert.True(Drawn(form, 0.3, 0.5))
            Assert.False(Drawn(form, 0.3, 0.6))
        End Using
    End Sub

    <Fact>
    Sub AcfWritesMomentsAndAutocorrelations()
        Using form As Form1 = OpenForm("1 2 3 4 5")
            ' Deviations -2 to 2 give a sum of squares of 10 and lagged sums of 4, -1 and -4, so
            ' chi = 0.16 + 0.01 + 0.16.
            form.ButtonACF.PerformClick()
            ' Lags stop at nx - 2 = 3 below Max lag 20.
            Assert.Equal("nx = 5|mean = 3.0000|sd = 1.5811|var = 2.5000|t = 4.2426|chi = 0.3300   nk = 3|lag      acf|" &
                         "  1   0.4000|  2  -0.1000|  3  -0.4000|", String.Join("|", form.TextBoxResults.Lines))
            ' Since 2 is below nx - 1, the lag limit stays at 2.
            form.TextBoxMaxLag.Text = "2"
            form.ButtonACF.PerformClick()
            Assert.EndsWith("chi = 0.1700   nk = 2|lag      acf|  1   0.4000|  2  -0.1000|", String.Join("|", form.TextBoxResults.Lines))
        End Using
    End Sub

    <Fact>
    Sub PacfWritesStandardErrorsAndTRatios()
        Using form As Form1 = OpenForm("1 2 3 4 5")
            form.ButtonPACF.PerformClick()
            Dim lines() As String = form.TextBoxResults.Lines
            ' These are the header, three lags and the empty entry after the final line break.
            Assert.Equal(5, lines.Length)
            Assert.Equal("  1   0.4000   0.4472   0.8944   0.4000   0.5000   0.8000", lines(1))
            ' The acf standard error is sqrt((1 + 2 × 0.16) / 5), and the pacf is (-0.1 - 0.16) /
            ' (1 - 0.16). Pacf standard errors are sqrt(1 / (5 - k)).
            Assert.Equal("  2  -0.1000   0.5138  -0.1946  -0.3095   0.5774  -0.5361", lines(2))
            Assert.Equal("  3  -0.4000   0.5177  -0.7727  -0.2947   0.7071  -0.4167", lines(3))
        End Using
    End Sub

    <Fact>
    Sub PacfOfThreeNumbersGivesOneLag()
        Using form As Form1 = OpenForm("1 3 2")
            form.ButtonPACF.PerformClick()
            ' Three values allow only lag 1, with acf -1 / 2, which is also its pacf. The pacf
            ' standard error is sqrt(1 / 2).
            Assert.Equal("  1  -0.5000   0.5774  -0.8660  -0.5000   0.7071  -0.7071", form.TextBoxResults.Lines(1))
        End Using
    End Sub
End Class
