<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.Cbdatum = New System.Windows.Forms.ComboBox()
        Me.Tblat1 = New System.Windows.Forms.TextBox()
        Me.Tblon1 = New System.Windows.Forms.TextBox()
        Me.Tbelev = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Dtpdate = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Tbz = New System.Windows.Forms.TextBox()
        Me.Tby = New System.Windows.Forms.TextBox()
        Me.Tbx = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tblon = New System.Windows.Forms.TextBox()
        Me.Tblat = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tbeast = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tbnorth = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Tbzone = New System.Windows.Forms.TextBox()
        Me.Tblon2 = New System.Windows.Forms.TextBox()
        Me.Tblat2 = New System.Windows.Forms.TextBox()
        Me.Tblonout2 = New System.Windows.Forms.TextBox()
        Me.Tblatout2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Tbzoneout = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tbeastout = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Tbnorthout = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Tblonout = New System.Windows.Forms.TextBox()
        Me.Tblatout = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Tbzout = New System.Windows.Forms.TextBox()
        Me.Tbyout = New System.Windows.Forms.TextBox()
        Me.Tbxout = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Tbelevout = New System.Windows.Forms.TextBox()
        Me.Tblonout1 = New System.Windows.Forms.TextBox()
        Me.Tblatout1 = New System.Windows.Forms.TextBox()
        Me.Tblat3 = New System.Windows.Forms.TextBox()
        Me.Tblon3 = New System.Windows.Forms.TextBox()
        Me.Tblonout3 = New System.Windows.Forms.TextBox()
        Me.Tblatout3 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TbAhd = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TbAUSPOS = New System.Windows.Forms.TextBox()
        Me.TbN = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BntAbout = New System.Windows.Forms.Button()
        Me.BntClose = New System.Windows.Forms.Button()
        Me.BntConvert = New System.Windows.Forms.Button()
        Me.BtnCart = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.RbNorthern = New System.Windows.Forms.RadioButton()
        Me.RbSouthern = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CboxGeoid = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LblGeoid = New System.Windows.Forms.Label()
        Me.CbOutput = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblGMURL = New System.Windows.Forms.Label()
        Me.BtnGM = New System.Windows.Forms.Button()
        Me.PbLogo = New System.Windows.Forms.PictureBox()
        Me.BntTransform = New System.Windows.Forms.Button()
        CType(Me.PbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Cbdatum
        '
        Me.Cbdatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cbdatum.FormattingEnabled = True
        Me.Cbdatum.Items.AddRange(New Object() {"GDA2020", "GDA94", "ITRF2014", "ITRF2008", "ITRF2005", "ITRF2000", "ITRF1997", "ITRF1996", "AGD66", "AGD84"})
        Me.Cbdatum.Location = New System.Drawing.Point(101, 17)
        Me.Cbdatum.Name = "Cbdatum"
        Me.Cbdatum.Size = New System.Drawing.Size(215, 21)
        Me.Cbdatum.TabIndex = 1
        '
        'Tblat1
        '
        Me.Tblat1.Location = New System.Drawing.Point(101, 98)
        Me.Tblat1.Name = "Tblat1"
        Me.Tblat1.Size = New System.Drawing.Size(39, 20)
        Me.Tblat1.TabIndex = 3
        '
        'Tblon1
        '
        Me.Tblon1.Location = New System.Drawing.Point(101, 124)
        Me.Tblon1.Name = "Tblon1"
        Me.Tblon1.Size = New System.Drawing.Size(39, 20)
        Me.Tblon1.TabIndex = 6
        '
        'Tbelev
        '
        Me.Tbelev.Location = New System.Drawing.Point(101, 201)
        Me.Tbelev.Name = "Tbelev"
        Me.Tbelev.Size = New System.Drawing.Size(215, 20)
        Me.Tbelev.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Input Datum"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Latitude"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Longitude"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Elevation"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Date/Epoch"
        '
        'Dtpdate
        '
        Me.Dtpdate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Dtpdate.Location = New System.Drawing.Point(101, 44)
        Me.Dtpdate.Name = "Dtpdate"
        Me.Dtpdate.Size = New System.Drawing.Size(215, 20)
        Me.Dtpdate.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(83, 406)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Z"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(83, 380)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Y"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(83, 354)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(14, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "X"
        '
        'Tbz
        '
        Me.Tbz.BackColor = System.Drawing.SystemColors.Control
        Me.Tbz.Location = New System.Drawing.Point(101, 403)
        Me.Tbz.Name = "Tbz"
        Me.Tbz.ReadOnly = True
        Me.Tbz.Size = New System.Drawing.Size(215, 20)
        Me.Tbz.TabIndex = 13
        Me.Tbz.TabStop = False
        '
        'Tby
        '
        Me.Tby.BackColor = System.Drawing.SystemColors.Control
        Me.Tby.Location = New System.Drawing.Point(101, 377)
        Me.Tby.Name = "Tby"
        Me.Tby.ReadOnly = True
        Me.Tby.Size = New System.Drawing.Size(215, 20)
        Me.Tby.TabIndex = 12
        Me.Tby.TabStop = False
        '
        'Tbx
        '
        Me.Tbx.BackColor = System.Drawing.SystemColors.Control
        Me.Tbx.Location = New System.Drawing.Point(101, 351)
        Me.Tbx.Name = "Tbx"
        Me.Tbx.ReadOnly = True
        Me.Tbx.Size = New System.Drawing.Size(215, 20)
        Me.Tbx.TabIndex = 11
        Me.Tbx.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(98, 335)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(110, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Cartesian Coordinates"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 178)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Longitude"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 152)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Latitude"
        '
        'Tblon
        '
        Me.Tblon.Location = New System.Drawing.Point(101, 175)
        Me.Tblon.Name = "Tblon"
        Me.Tblon.Size = New System.Drawing.Size(215, 20)
        Me.Tblon.TabIndex = 10
        '
        'Tblat
        '
        Me.Tblat.Location = New System.Drawing.Point(101, 149)
        Me.Tblat.Name = "Tblat"
        Me.Tblat.Size = New System.Drawing.Size(215, 20)
        Me.Tblat.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 230)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "Easting"
        '
        'Tbeast
        '
        Me.Tbeast.BackColor = System.Drawing.SystemColors.Window
        Me.Tbeast.Location = New System.Drawing.Point(101, 227)
        Me.Tbeast.Name = "Tbeast"
        Me.Tbeast.Size = New System.Drawing.Size(215, 20)
        Me.Tbeast.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 256)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(47, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Northing"
        '
        'Tbnorth
        '
        Me.Tbnorth.BackColor = System.Drawing.SystemColors.Window
        Me.Tbnorth.Location = New System.Drawing.Point(101, 253)
        Me.Tbnorth.Name = "Tbnorth"
        Me.Tbnorth.Size = New System.Drawing.Size(215, 20)
        Me.Tbnorth.TabIndex = 23
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 282)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Zone"
        '
        'Tbzone
        '
        Me.Tbzone.BackColor = System.Drawing.SystemColors.Window
        Me.Tbzone.Location = New System.Drawing.Point(101, 279)
        Me.Tbzone.Name = "Tbzone"
        Me.Tbzone.Size = New System.Drawing.Size(39, 20)
        Me.Tbzone.TabIndex = 27
        '
        'Tblon2
        '
        Me.Tblon2.Location = New System.Drawing.Point(146, 124)
        Me.Tblon2.Name = "Tblon2"
        Me.Tblon2.Size = New System.Drawing.Size(39, 20)
        Me.Tblon2.TabIndex = 7
        '
        'Tblat2
        '
        Me.Tblat2.Location = New System.Drawing.Point(146, 98)
        Me.Tblat2.Name = "Tblat2"
        Me.Tblat2.Size = New System.Drawing.Size(39, 20)
        Me.Tblat2.TabIndex = 4
        '
        'Tblonout2
        '
        Me.Tblonout2.BackColor = System.Drawing.SystemColors.Control
        Me.Tblonout2.Location = New System.Drawing.Point(567, 124)
        Me.Tblonout2.Name = "Tblonout2"
        Me.Tblonout2.ReadOnly = True
        Me.Tblonout2.Size = New System.Drawing.Size(39, 20)
        Me.Tblonout2.TabIndex = 58
        Me.Tblonout2.TabStop = False
        '
        'Tblatout2
        '
        Me.Tblatout2.BackColor = System.Drawing.SystemColors.Control
        Me.Tblatout2.Location = New System.Drawing.Point(567, 98)
        Me.Tblatout2.Name = "Tblatout2"
        Me.Tblatout2.ReadOnly = True
        Me.Tblatout2.Size = New System.Drawing.Size(39, 20)
        Me.Tblatout2.TabIndex = 57
        Me.Tblatout2.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(424, 282)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 56
        Me.Label15.Text = "Zone"
        '
        'Tbzoneout
        '
        Me.Tbzoneout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbzoneout.Location = New System.Drawing.Point(522, 279)
        Me.Tbzoneout.Name = "Tbzoneout"
        Me.Tbzoneout.ReadOnly = True
        Me.Tbzoneout.Size = New System.Drawing.Size(39, 20)
        Me.Tbzoneout.TabIndex = 55
        Me.Tbzoneout.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(424, 230)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 13)
        Me.Label16.TabIndex = 54
        Me.Label16.Text = "Easting"
        '
        'Tbeastout
        '
        Me.Tbeastout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbeastout.Location = New System.Drawing.Point(522, 227)
        Me.Tbeastout.Name = "Tbeastout"
        Me.Tbeastout.ReadOnly = True
        Me.Tbeastout.Size = New System.Drawing.Size(215, 20)
        Me.Tbeastout.TabIndex = 53
        Me.Tbeastout.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(424, 256)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 13)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Northing"
        '
        'Tbnorthout
        '
        Me.Tbnorthout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbnorthout.Location = New System.Drawing.Point(522, 253)
        Me.Tbnorthout.Name = "Tbnorthout"
        Me.Tbnorthout.ReadOnly = True
        Me.Tbnorthout.Size = New System.Drawing.Size(215, 20)
        Me.Tbnorthout.TabIndex = 51
        Me.Tbnorthout.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(424, 178)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 50
        Me.Label18.Text = "Longitude"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(424, 152)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 13)
        Me.Label19.TabIndex = 49
        Me.Label19.Text = "Latitude"
        '
        'Tblonout
        '
        Me.Tblonout.BackColor = System.Drawing.SystemColors.Control
        Me.Tblonout.Location = New System.Drawing.Point(522, 175)
        Me.Tblonout.Name = "Tblonout"
        Me.Tblonout.ReadOnly = True
        Me.Tblonout.Size = New System.Drawing.Size(215, 20)
        Me.Tblonout.TabIndex = 48
        Me.Tblonout.TabStop = False
        '
        'Tblatout
        '
        Me.Tblatout.BackColor = System.Drawing.SystemColors.Control
        Me.Tblatout.Location = New System.Drawing.Point(522, 149)
        Me.Tblatout.Name = "Tblatout"
        Me.Tblatout.ReadOnly = True
        Me.Tblatout.Size = New System.Drawing.Size(215, 20)
        Me.Tblatout.TabIndex = 47
        Me.Tblatout.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(519, 335)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 13)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "Cartesian Coordinates"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(504, 406)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 13)
        Me.Label21.TabIndex = 45
        Me.Label21.Text = "Z"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(504, 380)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 13)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Y"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(504, 354)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "X"
        '
        'Tbzout
        '
        Me.Tbzout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbzout.Location = New System.Drawing.Point(522, 403)
        Me.Tbzout.Name = "Tbzout"
        Me.Tbzout.ReadOnly = True
        Me.Tbzout.Size = New System.Drawing.Size(215, 20)
        Me.Tbzout.TabIndex = 42
        Me.Tbzout.TabStop = False
        '
        'Tbyout
        '
        Me.Tbyout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbyout.Location = New System.Drawing.Point(522, 377)
        Me.Tbyout.Name = "Tbyout"
        Me.Tbyout.ReadOnly = True
        Me.Tbyout.Size = New System.Drawing.Size(215, 20)
        Me.Tbyout.TabIndex = 41
        Me.Tbyout.TabStop = False
        '
        'Tbxout
        '
        Me.Tbxout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbxout.Location = New System.Drawing.Point(522, 351)
        Me.Tbxout.Name = "Tbxout"
        Me.Tbxout.ReadOnly = True
        Me.Tbxout.Size = New System.Drawing.Size(215, 20)
        Me.Tbxout.TabIndex = 40
        Me.Tbxout.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(424, 204)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 39
        Me.Label24.Text = "Elevation"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(424, 127)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 13)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "Longitude"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(424, 101)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(45, 13)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "Latitude"
        '
        'Tbelevout
        '
        Me.Tbelevout.BackColor = System.Drawing.SystemColors.Control
        Me.Tbelevout.Location = New System.Drawing.Point(522, 201)
        Me.Tbelevout.Name = "Tbelevout"
        Me.Tbelevout.ReadOnly = True
        Me.Tbelevout.Size = New System.Drawing.Size(215, 20)
        Me.Tbelevout.TabIndex = 36
        Me.Tbelevout.TabStop = False
        '
        'Tblonout1
        '
        Me.Tblonout1.BackColor = System.Drawing.SystemColors.Control
        Me.Tblonout1.Location = New System.Drawing.Point(522, 124)
        Me.Tblonout1.Name = "Tblonout1"
        Me.Tblonout1.ReadOnly = True
        Me.Tblonout1.Size = New System.Drawing.Size(39, 20)
        Me.Tblonout1.TabIndex = 35
        Me.Tblonout1.TabStop = False
        '
        'Tblatout1
        '
        Me.Tblatout1.BackColor = System.Drawing.SystemColors.Control
        Me.Tblatout1.Location = New System.Drawing.Point(522, 98)
        Me.Tblatout1.Name = "Tblatout1"
        Me.Tblatout1.ReadOnly = True
        Me.Tblatout1.Size = New System.Drawing.Size(39, 20)
        Me.Tblatout1.TabIndex = 34
        Me.Tblatout1.TabStop = False
        '
        'Tblat3
        '
        Me.Tblat3.Location = New System.Drawing.Point(191, 98)
        Me.Tblat3.Name = "Tblat3"
        Me.Tblat3.Size = New System.Drawing.Size(125, 20)
        Me.Tblat3.TabIndex = 5
        '
        'Tblon3
        '
        Me.Tblon3.Location = New System.Drawing.Point(191, 124)
        Me.Tblon3.Name = "Tblon3"
        Me.Tblon3.Size = New System.Drawing.Size(125, 20)
        Me.Tblon3.TabIndex = 8
        '
        'Tblonout3
        '
        Me.Tblonout3.BackColor = System.Drawing.SystemColors.Control
        Me.Tblonout3.Location = New System.Drawing.Point(612, 124)
        Me.Tblonout3.Name = "Tblonout3"
        Me.Tblonout3.ReadOnly = True
        Me.Tblonout3.Size = New System.Drawing.Size(125, 20)
        Me.Tblonout3.TabIndex = 60
        Me.Tblonout3.TabStop = False
        '
        'Tblatout3
        '
        Me.Tblatout3.BackColor = System.Drawing.SystemColors.Control
        Me.Tblatout3.Location = New System.Drawing.Point(612, 98)
        Me.Tblatout3.Name = "Tblatout3"
        Me.Tblatout3.ReadOnly = True
        Me.Tblatout3.Size = New System.Drawing.Size(125, 20)
        Me.Tblatout3.TabIndex = 59
        Me.Tblatout3.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(424, 308)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(77, 13)
        Me.Label28.TabIndex = 64
        Me.Label28.Text = "AHD Elevation"
        '
        'TbAhd
        '
        Me.TbAhd.BackColor = System.Drawing.SystemColors.Control
        Me.TbAhd.Location = New System.Drawing.Point(522, 305)
        Me.TbAhd.Name = "TbAhd"
        Me.TbAhd.ReadOnly = True
        Me.TbAhd.Size = New System.Drawing.Size(84, 20)
        Me.TbAhd.TabIndex = 63
        Me.TbAhd.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(104, 436)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(0, 13)
        Me.Label29.TabIndex = 66
        '
        'TbAUSPOS
        '
        Me.TbAUSPOS.BackColor = System.Drawing.SystemColors.Control
        Me.TbAUSPOS.Location = New System.Drawing.Point(191, 429)
        Me.TbAUSPOS.Name = "TbAUSPOS"
        Me.TbAUSPOS.ReadOnly = True
        Me.TbAUSPOS.Size = New System.Drawing.Size(546, 20)
        Me.TbAUSPOS.TabIndex = 65
        Me.TbAUSPOS.TabStop = False
        Me.TbAUSPOS.Visible = False
        '
        'TbN
        '
        Me.TbN.BackColor = System.Drawing.SystemColors.Control
        Me.TbN.Location = New System.Drawing.Point(653, 305)
        Me.TbN.Name = "TbN"
        Me.TbN.ReadOnly = True
        Me.TbN.Size = New System.Drawing.Size(84, 20)
        Me.TbN.TabIndex = 67
        Me.TbN.TabStop = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(632, 308)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 68
        Me.Label30.Text = "N"
        '
        'BntAbout
        '
        Me.BntAbout.Location = New System.Drawing.Point(597, 9)
        Me.BntAbout.Name = "BntAbout"
        Me.BntAbout.Size = New System.Drawing.Size(75, 24)
        Me.BntAbout.TabIndex = 14
        Me.BntAbout.Text = "&About"
        Me.BntAbout.UseVisualStyleBackColor = True
        '
        'BntClose
        '
        Me.BntClose.Location = New System.Drawing.Point(678, 9)
        Me.BntClose.Name = "BntClose"
        Me.BntClose.Size = New System.Drawing.Size(75, 24)
        Me.BntClose.TabIndex = 15
        Me.BntClose.Text = "&Close"
        Me.BntClose.UseVisualStyleBackColor = True
        '
        'BntConvert
        '
        Me.BntConvert.Location = New System.Drawing.Point(516, 9)
        Me.BntConvert.Name = "BntConvert"
        Me.BntConvert.Size = New System.Drawing.Size(75, 24)
        Me.BntConvert.TabIndex = 13
        Me.BntConvert.Text = "Con&vert File"
        Me.BntConvert.UseVisualStyleBackColor = True
        '
        'BtnCart
        '
        Me.BtnCart.Location = New System.Drawing.Point(214, 321)
        Me.BtnCart.Name = "BtnCart"
        Me.BtnCart.Size = New System.Drawing.Size(102, 24)
        Me.BtnCart.TabIndex = 16
        Me.BtnCart.Text = "Cartesian to LL"
        Me.BtnCart.UseVisualStyleBackColor = True
        '
        'RbNorthern
        '
        Me.RbNorthern.AutoSize = True
        Me.RbNorthern.Location = New System.Drawing.Point(151, 280)
        Me.RbNorthern.Name = "RbNorthern"
        Me.RbNorthern.Size = New System.Drawing.Size(66, 17)
        Me.RbNorthern.TabIndex = 69
        Me.RbNorthern.Text = "Northern"
        Me.RbNorthern.UseVisualStyleBackColor = True
        '
        'RbSouthern
        '
        Me.RbSouthern.AutoSize = True
        Me.RbSouthern.Checked = True
        Me.RbSouthern.Location = New System.Drawing.Point(223, 280)
        Me.RbSouthern.Name = "RbSouthern"
        Me.RbSouthern.Size = New System.Drawing.Size(68, 17)
        Me.RbSouthern.TabIndex = 70
        Me.RbSouthern.TabStop = True
        Me.RbSouthern.Text = "Southern"
        Me.RbSouthern.UseVisualStyleBackColor = True
        '
        'CboxGeoid
        '
        Me.CboxGeoid.FormattingEnabled = True
        Me.CboxGeoid.Items.AddRange(New Object() {"AusGeoid98", "AusGeoid09", "AusGeoid2020"})
        Me.CboxGeoid.Location = New System.Drawing.Point(522, 71)
        Me.CboxGeoid.Name = "CboxGeoid"
        Me.CboxGeoid.Size = New System.Drawing.Size(105, 21)
        Me.CboxGeoid.TabIndex = 71
        Me.CboxGeoid.Tag = "https://geodesyapps.ga.gov.au/ausgeoid98"
        Me.CboxGeoid.Text = "AusGeoid09"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(424, 74)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(35, 13)
        Me.Label31.TabIndex = 72
        Me.Label31.Text = "Geoid"
        '
        'LblGeoid
        '
        Me.LblGeoid.AutoSize = True
        Me.LblGeoid.Location = New System.Drawing.Point(427, 321)
        Me.LblGeoid.Name = "LblGeoid"
        Me.LblGeoid.Size = New System.Drawing.Size(65, 13)
        Me.LblGeoid.TabIndex = 73
        Me.LblGeoid.Text = "AusGeoid09"
        '
        'CbOutput
        '
        Me.CbOutput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbOutput.FormattingEnabled = True
        Me.CbOutput.Items.AddRange(New Object() {"GDA2020", "GDA94", "ITRF2014", "ITRF2008", "ITRF2005", "ITRF2000", "ITRF1997", "ITRF1996", "AGD66", "AGD84"})
        Me.CbOutput.Location = New System.Drawing.Point(522, 41)
        Me.CbOutput.Name = "CbOutput"
        Me.CbOutput.Size = New System.Drawing.Size(215, 21)
        Me.CbOutput.TabIndex = 74
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(424, 44)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 13)
        Me.Label32.TabIndex = 75
        Me.Label32.Text = "Output Datum"
        '
        'lblGMURL
        '
        Me.lblGMURL.AutoSize = True
        Me.lblGMURL.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGMURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGMURL.UseCompatibleTextRendering = True
        Me.lblGMURL.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGMURL.Location = New System.Drawing.Point(326, 140)
        Me.lblGMURL.Name = "lblGMURL"
        Me.lblGMURL.Size = New System.Drawing.Size(2, 16)
        Me.lblGMURL.TabIndex = 78
        Me.lblGMURL.Visible = False
        '
        'BtnGM
        '
        Me.BtnGM.BackgroundImage = CType(resources.GetObject("BtnGM.BackgroundImage"), System.Drawing.Image)
        Me.BtnGM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnGM.Location = New System.Drawing.Point(322, 98)
        Me.BtnGM.Name = "BtnGM"
        Me.BtnGM.Size = New System.Drawing.Size(42, 40)
        Me.BtnGM.TabIndex = 77
        Me.BtnGM.UseVisualStyleBackColor = True
        Me.BtnGM.Visible = False
        '
        'PbLogo
        '
        Me.PbLogo.Location = New System.Drawing.Point(331, 377)
        Me.PbLogo.Name = "PbLogo"
        Me.PbLogo.Size = New System.Drawing.Size(161, 40)
        Me.PbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PbLogo.TabIndex = 76
        Me.PbLogo.TabStop = False
        '
        'BntTransform
        '
        Me.BntTransform.Image = CType(resources.GetObject("BntTransform.Image"), System.Drawing.Image)
        Me.BntTransform.Location = New System.Drawing.Point(352, 160)
        Me.BntTransform.Name = "BntTransform"
        Me.BntTransform.Size = New System.Drawing.Size(55, 48)
        Me.BntTransform.TabIndex = 12
        Me.BntTransform.UseVisualStyleBackColor = True
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(765, 458)
        Me.Controls.Add(Me.lblGMURL)
        Me.Controls.Add(Me.BtnGM)
        Me.Controls.Add(Me.PbLogo)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.CbOutput)
        Me.Controls.Add(Me.LblGeoid)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.CboxGeoid)
        Me.Controls.Add(Me.RbSouthern)
        Me.Controls.Add(Me.RbNorthern)
        Me.Controls.Add(Me.BtnCart)
        Me.Controls.Add(Me.BntConvert)
        Me.Controls.Add(Me.BntClose)
        Me.Controls.Add(Me.BntAbout)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TbN)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.TbAUSPOS)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TbAhd)
        Me.Controls.Add(Me.Tblonout3)
        Me.Controls.Add(Me.Tblatout3)
        Me.Controls.Add(Me.Tblonout2)
        Me.Controls.Add(Me.Tblatout2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Tbzoneout)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Tbeastout)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Tbnorthout)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Tblonout)
        Me.Controls.Add(Me.Tblatout)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Tbzout)
        Me.Controls.Add(Me.Tbyout)
        Me.Controls.Add(Me.Tbxout)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Tbelevout)
        Me.Controls.Add(Me.Tblonout1)
        Me.Controls.Add(Me.Tblatout1)
        Me.Controls.Add(Me.BntTransform)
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
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Tbz)
        Me.Controls.Add(Me.Tby)
        Me.Controls.Add(Me.Tbx)
        Me.Controls.Add(Me.Dtpdate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Tbelev)
        Me.Controls.Add(Me.Tblon1)
        Me.Controls.Add(Me.Tblat1)
        Me.Controls.Add(Me.Cbdatum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.Text = "ITRF/GDA Coordinate Converter"
        CType(Me.PbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Cbdatum As System.Windows.Forms.ComboBox
    Friend WithEvents Tblat1 As System.Windows.Forms.TextBox
    Friend WithEvents Tblon1 As System.Windows.Forms.TextBox
    Friend WithEvents Tbelev As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Dtpdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Tbz As System.Windows.Forms.TextBox
    Friend WithEvents Tby As System.Windows.Forms.TextBox
    Friend WithEvents Tbx As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Tblon As System.Windows.Forms.TextBox
    Friend WithEvents Tblat As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Tbeast As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Tbnorth As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Tbzone As System.Windows.Forms.TextBox
    Friend WithEvents Tblon2 As System.Windows.Forms.TextBox
    Friend WithEvents Tblat2 As System.Windows.Forms.TextBox
    Friend WithEvents Tblonout2 As System.Windows.Forms.TextBox
    Friend WithEvents Tblatout2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Tbzoneout As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Tbeastout As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Tbnorthout As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Tblonout As System.Windows.Forms.TextBox
    Friend WithEvents Tblatout As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Tbzout As System.Windows.Forms.TextBox
    Friend WithEvents Tbyout As System.Windows.Forms.TextBox
    Friend WithEvents Tbxout As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Tbelevout As System.Windows.Forms.TextBox
    Friend WithEvents Tblonout1 As System.Windows.Forms.TextBox
    Friend WithEvents Tblatout1 As System.Windows.Forms.TextBox
    Friend WithEvents Tblat3 As System.Windows.Forms.TextBox
    Friend WithEvents Tblon3 As System.Windows.Forms.TextBox
    Friend WithEvents BntTransform As System.Windows.Forms.Button
    Friend WithEvents Tblonout3 As System.Windows.Forms.TextBox
    Friend WithEvents Tblatout3 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TbAhd As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TbAUSPOS As System.Windows.Forms.TextBox
    Friend WithEvents TbN As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents BntAbout As System.Windows.Forms.Button
    Friend WithEvents BntClose As System.Windows.Forms.Button
    Friend WithEvents BntConvert As System.Windows.Forms.Button
    Friend WithEvents BtnCart As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents RbNorthern As System.Windows.Forms.RadioButton
    Friend WithEvents RbSouthern As System.Windows.Forms.RadioButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CboxGeoid As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LblGeoid As System.Windows.Forms.Label
    Friend WithEvents CbOutput As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnGM As System.Windows.Forms.Button
    Friend WithEvents lblGMURL As System.Windows.Forms.Label
End Class
