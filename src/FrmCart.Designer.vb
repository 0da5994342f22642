<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCart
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Tbz = New System.Windows.Forms.TextBox()
        Me.Tby = New System.Windows.Forms.TextBox()
        Me.Tbx = New System.Windows.Forms.TextBox()
        Me.Tblon3 = New System.Windows.Forms.TextBox()
        Me.Tblat3 = New System.Windows.Forms.TextBox()
        Me.Tblon2 = New System.Windows.Forms.TextBox()
        Me.Tblat2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Tbzone = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tbeast = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tbnorth = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tblon = New System.Windows.Forms.TextBox()
        Me.Tblat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Tbelev = New System.Windows.Forms.TextBox()
        Me.Tblon1 = New System.Windows.Forms.TextBox()
        Me.Tblat1 = New System.Windows.Forms.TextBox()
        Me.BntClose = New System.Windows.Forms.Button()
        Me.BntProcess = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(36, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Z"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 41)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Y"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(36, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "X"
        '
        'Tbz
        '
        Me.Tbz.BackColor = System.Drawing.SystemColors.Window
        Me.Tbz.Location = New System.Drawing.Point(88, 64)
        Me.Tbz.Name = "Tbz"
        Me.Tbz.Size = New System.Drawing.Size(215, 20)
        Me.Tbz.TabIndex = 3
        '
        'Tby
        '
        Me.Tby.BackColor = System.Drawing.SystemColors.Window
        Me.Tby.Location = New System.Drawing.Point(88, 38)
        Me.Tby.Name = "Tby"
        Me.Tby.Size = New System.Drawing.Size(215, 20)
        Me.Tby.TabIndex = 2
        '
        'Tbx
        '
        Me.Tbx.BackColor = System.Drawing.SystemColors.Window
        Me.Tbx.Location = New System.Drawing.Point(88, 12)
        Me.Tbx.Name = "Tbx"
        Me.Tbx.Size = New System.Drawing.Size(215, 20)
        Me.Tbx.TabIndex = 1
        '
        'Tblon3
        '
        Me.Tblon3.Location = New System.Drawing.Point(178, 144)
        Me.Tblon3.Name = "Tblon3"
        Me.Tblon3.ReadOnly = True
        Me.Tblon3.Size = New System.Drawing.Size(125, 20)
        Me.Tblon3.TabIndex = 37
        Me.Tblon3.TabStop = False
        '
        'Tblat3
        '
        Me.Tblat3.Location = New System.Drawing.Point(178, 118)
        Me.Tblat3.Name = "Tblat3"
        Me.Tblat3.ReadOnly = True
        Me.Tblat3.Size = New System.Drawing.Size(125, 20)
        Me.Tblat3.TabIndex = 31
        Me.Tblat3.TabStop = False
        '
        'Tblon2
        '
        Me.Tblon2.Location = New System.Drawing.Point(133, 144)
        Me.Tblon2.Name = "Tblon2"
        Me.Tblon2.ReadOnly = True
        Me.Tblon2.Size = New System.Drawing.Size(39, 20)
        Me.Tblon2.TabIndex = 34
        Me.Tblon2.TabStop = False
        '
        'Tblat2
        '
        Me.Tblat2.Location = New System.Drawing.Point(133, 118)
        Me.Tblat2.Name = "Tblat2"
        Me.Tblat2.ReadOnly = True
        Me.Tblat2.Size = New System.Drawing.Size(39, 20)
        Me.Tblat2.TabIndex = 30
        Me.Tblat2.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 302)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 48
        Me.Label14.Text = "Zone"
        '
        'Tbzone
        '
        Me.Tbzone.BackColor = System.Drawing.SystemColors.Control
        Me.Tbzone.Location = New System.Drawing.Point(88, 299)
        Me.Tbzone.Name = "Tbzone"
        Me.Tbzone.ReadOnly = True
        Me.Tbzone.Size = New System.Drawing.Size(39, 20)
        Me.Tbzone.TabIndex = 47
        Me.Tbzone.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 250)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 46
        Me.Label10.Text = "Easting"
        '
        'Tbeast
        '
        Me.Tbeast.BackColor = System.Drawing.SystemColors.Control
        Me.Tbeast.Location = New System.Drawing.Point(88, 247)
        Me.Tbeast.Name = "Tbeast"
        Me.Tbeast.ReadOnly = True
        Me.Tbeast.Size = New System.Drawing.Size(215, 20)
        Me.Tbeast.TabIndex = 45
        Me.Tbeast.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 276)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Northing"
        '
        'Tbnorth
        '
        Me.Tbnorth.BackColor = System.Drawing.SystemColors.Control
        Me.Tbnorth.Location = New System.Drawing.Point(88, 273)
        Me.Tbnorth.Name = "Tbnorth"
        Me.Tbnorth.ReadOnly = True
        Me.Tbnorth.Size = New System.Drawing.Size(215, 20)
        Me.Tbnorth.TabIndex = 43
        Me.Tbnorth.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(5, 198)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Longitude"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(5, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Latitude"
        '
        'Tblon
        '
        Me.Tblon.Location = New System.Drawing.Point(88, 195)
        Me.Tblon.Name = "Tblon"
        Me.Tblon.ReadOnly = True
        Me.Tblon.Size = New System.Drawing.Size(215, 20)
        Me.Tblon.TabIndex = 39
        Me.Tblon.TabStop = False
        '
        'Tblat
        '
        Me.Tblat.Location = New System.Drawing.Point(88, 169)
        Me.Tblat.Name = "Tblat"
        Me.Tblat.ReadOnly = True
        Me.Tblat.Size = New System.Drawing.Size(215, 20)
        Me.Tblat.TabIndex = 38
        Me.Tblat.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 224)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Elevation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(5, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Longitude"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Latitude"
        '
        'Tbelev
        '
        Me.Tbelev.Location = New System.Drawing.Point(88, 221)
        Me.Tbelev.Name = "Tbelev"
        Me.Tbelev.ReadOnly = True
        Me.Tbelev.Size = New System.Drawing.Size(215, 20)
        Me.Tbelev.TabIndex = 40
        Me.Tbelev.TabStop = False
        '
        'Tblon1
        '
        Me.Tblon1.Location = New System.Drawing.Point(88, 144)
        Me.Tblon1.Name = "Tblon1"
        Me.Tblon1.ReadOnly = True
        Me.Tblon1.Size = New System.Drawing.Size(39, 20)
        Me.Tblon1.TabIndex = 33
        Me.Tblon1.TabStop = False
        '
        'Tblat1
        '
        Me.Tblat1.Location = New System.Drawing.Point(88, 118)
        Me.Tblat1.Name = "Tblat1"
        Me.Tblat1.ReadOnly = True
        Me.Tblat1.Size = New System.Drawing.Size(39, 20)
        Me.Tblat1.TabIndex = 29
        Me.Tblat1.TabStop = False
        '
        'BntClose
        '
        Me.BntClose.Location = New System.Drawing.Point(228, 337)
        Me.BntClose.Name = "BntClose"
        Me.BntClose.Size = New System.Drawing.Size(75, 24)
        Me.BntClose.TabIndex = 5
        Me.BntClose.Text = "&Close"
        Me.BntClose.UseVisualStyleBackColor = True
        '
        'BntProcess
        '
        Me.BntProcess.Location = New System.Drawing.Point(133, 88)
        Me.BntProcess.Name = "BntProcess"
        Me.BntProcess.Size = New System.Drawing.Size(75, 24)
        Me.BntProcess.TabIndex = 4
        Me.BntProcess.Text = "&Process"
        Me.BntProcess.UseVisualStyleBackColor = True
        '
        'FrmCart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BntClose
        Me.ClientSize = New System.Drawing.Size(336, 373)
        Me.Controls.Add(Me.BntProcess)
        Me.Controls.Add(Me.BntClose)
        Me.Controls.Add(Me.Tblon3)
        Me.Controls.Add(Me.Tblat3)
        Me.Controls.Add(Me.Tblon2)
        Me.Controls.Add(Me.Tblat2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Tbzone)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Tbeast)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Tbnorth)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Tblon)
        Me.Controls.Add(Me.Tblat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Tbelev)
        Me.Controls.Add(Me.Tblon1)
        Me.Controls.Add(Me.Tblat1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Tbz)
        Me.Controls.Add(Me.Tby)
        Me.Controls.Add(Me.Tbx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCart"
        Me.Text = "Cartesian to Lat, Long and Elevation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Tbz As TextBox
    Friend WithEvents Tby As TextBox
    Friend WithEvents Tbx As TextBox
    Friend WithEvents Tblon3 As TextBox
    Friend WithEvents Tblat3 As TextBox
    Friend WithEvents Tblon2 As TextBox
    Friend WithEvents Tblat2 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Tbzone As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Tbeast As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Tbnorth As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Tblon As TextBox
    Friend WithEvents Tblat As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Tbelev As TextBox
    Friend WithEvents Tblon1 As TextBox
    Friend WithEvents Tblat1 As TextBox
    Friend WithEvents BntClose As Button
    Friend WithEvents BntProcess As Button
End Class
