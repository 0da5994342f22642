<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmConvertFile
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmConvertFile))
        Me.DtpDate = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CbDatum = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UdHeaderLines = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.BtnConvert = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnFileOpen = New System.Windows.Forms.Button()
        Me.TbInputFile = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LbOutput = New System.Windows.Forms.ListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LblOutput = New System.Windows.Forms.Label()
        CType(Me.UdHeaderLines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DtpDate
        '
        Me.DtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpDate.Location = New System.Drawing.Point(89, 39)
        Me.DtpDate.Name = "DtpDate"
        Me.DtpDate.Size = New System.Drawing.Size(215, 20)
        Me.DtpDate.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Date/Epoch"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Input Datum"
        '
        'CbDatum
        '
        Me.CbDatum.FormattingEnabled = True
        Me.CbDatum.Items.AddRange(New Object() {"GDA2020", "GDA94", "ITRF2014", "ITRF2008", "ITRF2005", "ITRF2000", "ITRF1997", "ITRF1996"})
        Me.CbDatum.Location = New System.Drawing.Point(89, 12)
        Me.CbDatum.Name = "CbDatum"
        Me.CbDatum.Size = New System.Drawing.Size(215, 21)
        Me.CbDatum.TabIndex = 1
        Me.CbDatum.Text = "ITRF2008"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(223, 13)
        Me.Label27.TabIndex = 62
        Me.Label27.Text = "I'm expecting a CSV file in the following format"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(565, 13)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "Station, Latitude(Decimal Degrees), Longitude (Decimal Degrees), Ellipsoidal Heig" & _
    "ht (m), [Optional Epoch dd/MM/yyyy]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(245, 14)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "1000,-26.000000,120.000000,100.000"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(7, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(238, 14)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "1001,-26.100000,120.100000,90.000"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courier New", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(7, 162)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(315, 14)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "1002,-26.200000,120.200000,80.000,18/12/2002"
        '
        'UdHeaderLines
        '
        Me.UdHeaderLines.Location = New System.Drawing.Point(129, 187)
        Me.UdHeaderLines.Name = "UdHeaderLines"
        Me.UdHeaderLines.Size = New System.Drawing.Size(42, 20)
        Me.UdHeaderLines.TabIndex = 4
        Me.UdHeaderLines.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 189)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(116, 13)
        Me.Label7.TabIndex = 68
        Me.Label7.Text = "Number of header lines"
        '
        'BtnConvert
        '
        Me.BtnConvert.Location = New System.Drawing.Point(400, 183)
        Me.BtnConvert.Name = "BtnConvert"
        Me.BtnConvert.Size = New System.Drawing.Size(75, 24)
        Me.BtnConvert.TabIndex = 5
        Me.BtnConvert.Text = "Con&vert"
        Me.BtnConvert.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Location = New System.Drawing.Point(481, 183)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(75, 24)
        Me.BtnClose.TabIndex = 6
        Me.BtnClose.Text = "&Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Comma Seperated Value|*.csv|All Files|*.*"
        Me.OpenFileDialog1.Title = "Choose CSV Input File"
        '
        'BtnFileOpen
        '
        Me.BtnFileOpen.Image = CType(resources.GetObject("BtnFileOpen.Image"), System.Drawing.Image)
        Me.BtnFileOpen.Location = New System.Drawing.Point(310, 65)
        Me.BtnFileOpen.Name = "BtnFileOpen"
        Me.BtnFileOpen.Size = New System.Drawing.Size(38, 29)
        Me.BtnFileOpen.TabIndex = 3
        Me.BtnFileOpen.UseVisualStyleBackColor = True
        '
        'TbInputFile
        '
        Me.TbInputFile.AllowDrop = True
        Me.TbInputFile.Location = New System.Drawing.Point(89, 65)
        Me.TbInputFile.Name = "TbInputFile"
        Me.TbInputFile.ReadOnly = True
        Me.TbInputFile.Size = New System.Drawing.Size(215, 20)
        Me.TbInputFile.TabIndex = 74
        Me.TbInputFile.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 73)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 75
        Me.Label8.Text = "File"
        '
        'LbOutput
        '
        Me.LbOutput.FormattingEnabled = True
        Me.LbOutput.Location = New System.Drawing.Point(12, 213)
        Me.LbOutput.Name = "LbOutput"
        Me.LbOutput.Size = New System.Drawing.Size(544, 147)
        Me.LbOutput.TabIndex = 76
        Me.LbOutput.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(402, 33)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 13)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "If the Epoch column has valid "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(402, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(154, 13)
        Me.Label10.TabIndex = 78
        Me.Label10.Text = "data then the Epoch/Date field"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(402, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 13)
        Me.Label11.TabIndex = 79
        Me.Label11.Text = "will be ignored "
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1, Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(578, 372)
        Me.ShapeContainer1.TabIndex = 80
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(397, 30)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(160, 45)
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 317
        Me.LineShape1.X2 = 393
        Me.LineShape1.Y1 = 48
        Me.LineShape1.Y2 = 54
        '
        'LblOutput
        '
        Me.LblOutput.AutoSize = True
        Me.LblOutput.Location = New System.Drawing.Point(302, 15)
        Me.LblOutput.Name = "LblOutput"
        Me.LblOutput.Size = New System.Drawing.Size(86, 13)
        Me.LblOutput.TabIndex = 81
        Me.LblOutput.Text = "Ouput GDA2020"
        '
        'FrmConvertFile
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(578, 372)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LbOutput)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TbInputFile)
        Me.Controls.Add(Me.BtnFileOpen)
        Me.Controls.Add(Me.BtnClose)
        Me.Controls.Add(Me.BtnConvert)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.UdHeaderLines)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.DtpDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CbDatum)
        Me.Controls.Add(Me.LblOutput)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmConvertFile"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Convert CSV File"
        CType(Me.UdHeaderLines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DtpDate As DateTimePicker
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents CbDatum As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents UdHeaderLines As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents BtnConvert As Button
    Friend WithEvents BtnClose As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents BtnFileOpen As Button
    Friend WithEvents TbInputFile As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents LbOutput As ListBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents LblOutput As Label
End Class
