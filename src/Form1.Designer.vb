<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.LabelFile = New System.Windows.Forms.Label()
        Me.ButtonGraph = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxXMin = New System.Windows.Forms.TextBox()
        Me.TextBoxXMax = New System.Windows.Forms.TextBox()
        Me.TextBoxYMin = New System.Windows.Forms.TextBox()
        Me.TextBoxYMax = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxMaxLag = New System.Windows.Forms.TextBox()
        Me.ButtonACF = New System.Windows.Forms.Button()
        Me.ButtonPACF = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBoxResults = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(12, 12)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(110, 23)
        Me.ButtonOpen.TabIndex = 0
        Me.ButtonOpen.Text = "Open data file"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'LabelFile
        '
        Me.LabelFile.AutoSize = True
        Me.LabelFile.Location = New System.Drawing.Point(130, 17)
        Me.LabelFile.Name = "LabelFile"
        Me.LabelFile.Size = New System.Drawing.Size(0, 13)
        Me.LabelFile.TabIndex = 1
        '
        'ButtonGraph
        '
        Me.ButtonGraph.Location = New System.Drawing.Point(12, 41)
        Me.ButtonGraph.Name = "ButtonGraph"
        Me.ButtonGraph.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGraph.TabIndex = 2
        Me.ButtonGraph.Text = "Graph"
        Me.ButtonGraph.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(93, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "x min, x max, y min, y max:"
        '
        'TextBoxXMin
        '
        Me.TextBoxXMin.Location = New System.Drawing.Point(239, 43)
        Me.TextBoxXMin.Name = "TextBoxXMin"
        Me.TextBoxXMin.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxXMin.TabIndex = 4
        '
        'TextBoxXMax
        '
        Me.TextBoxXMax.Location = New System.Drawing.Point(295, 43)
        Me.TextBoxXMax.Name = "TextBoxXMax"
        Me.TextBoxXMax.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxXMax.TabIndex = 5
        '
        'TextBoxYMin
        '
        Me.TextBoxYMin.Location = New System.Drawing.Point(351, 43)
        Me.TextBoxYMin.Name = "TextBoxYMin"
        Me.TextBoxYMin.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxYMin.TabIndex = 6
        '
        'TextBoxYMax
        '
        Me.TextBoxYMax.Location = New System.Drawing.Point(407, 43)
        Me.TextBoxYMax.Name = "TextBoxYMax"
        Me.TextBoxYMax.Size = New System.Drawing.Size(50, 20)
        Me.TextBoxYMax.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(520, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Max lag:"
        '
        'TextBoxMaxLag
        '
        Me.TextBoxMaxLag.Location = New System.Drawing.Point(573, 43)
        Me.TextBoxMaxLag.Name = "TextBoxMaxLag"
        Me.TextBoxMaxLag.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxMaxLag.TabIndex = 9
        Me.TextBoxMaxLag.Text = "20"
        '
        'ButtonACF
        '
        Me.ButtonACF.Location = New System.Drawing.Point(619, 41)
        Me.ButtonACF.Name = "ButtonACF"
        Me.ButtonACF.Size = New System.Drawing.Size(75, 23)
        Me.ButtonACF.TabIndex = 10
        Me.ButtonACF.Text = "ACF"
        Me.ButtonACF.UseVisualStyleBackColor = True
        '
        'ButtonPACF
        '
        Me.ButtonPACF.Location = New System.Drawing.Point(700, 41)
        Me.ButtonPACF.Name = "ButtonPACF"
        Me.ButtonPACF.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPACF.TabIndex = 11
        Me.ButtonPACF.Text = "PACF"
        Me.ButtonPACF.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(12, 70)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 400)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'TextBoxResults
        '
        Me.TextBoxResults.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.TextBoxResults.Location = New System.Drawing.Point(520, 70)
        Me.TextBoxResults.Multiline = True
        Me.TextBoxResults.Name = "TextBoxResults"
        Me.TextBoxResults.ReadOnly = True
        Me.TextBoxResults.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxResults.Size = New System.Drawing.Size(452, 400)
        Me.TextBoxResults.TabIndex = 13
        Me.TextBoxResults.WordWrap = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 482)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.LabelFile)
        Me.Controls.Add(Me.ButtonGraph)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxXMin)
        Me.Controls.Add(Me.TextBoxXMax)
        Me.Controls.Add(Me.TextBoxYMin)
        Me.Controls.Add(Me.TextBoxYMax)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxMaxLag)
        Me.Controls.Add(Me.ButtonACF)
        Me.Controls.Add(Me.ButtonPACF)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TextBoxResults)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonOpen As Button
    Friend WithEvents LabelFile As Label
    Friend WithEvents ButtonGraph As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxXMin As TextBox
    Friend WithEvents TextBoxXMax As TextBox
    Friend WithEvents TextBoxYMin As TextBox
    Friend WithEvents TextBoxYMax As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxMaxLag As TextBox
    Friend WithEvents ButtonACF As Button
    Friend WithEvents ButtonPACF As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBoxResults As TextBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
