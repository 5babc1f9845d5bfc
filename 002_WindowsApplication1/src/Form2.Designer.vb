<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtMetarDep = New System.Windows.Forms.TextBox()
        Me.LabelPanelErr = New System.Windows.Forms.Label()
        Me.txtMetarArr = New System.Windows.Forms.TextBox()
        Me.txtMetarAlt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtWind = New System.Windows.Forms.TextBox()
        Me.txtHdg = New System.Windows.Forms.TextBox()
        Me.LabelLat = New System.Windows.Forms.Label()
        Me.LabelLon = New System.Windows.Forms.Label()
        Me.LabelTime = New System.Windows.Forms.Label()
        Me.LabelRadAlt = New System.Windows.Forms.Label()
        Me.LabelAlt = New System.Windows.Forms.Label()
        Me.LabelGS = New System.Windows.Forms.Label()
        Me.LabelPax = New System.Windows.Forms.Label()
        Me.LabelPayload = New System.Windows.Forms.Label()
        Me.LabelStation = New System.Windows.Forms.Label()
        Me.LabelEco1 = New System.Windows.Forms.Label()
        Me.LabelEco2 = New System.Windows.Forms.Label()
        Me.LabelEco3 = New System.Windows.Forms.Label()
        Me.LabelEco4 = New System.Windows.Forms.Label()
        Me.LabelEco5 = New System.Windows.Forms.Label()
        Me.LabelEco6 = New System.Windows.Forms.Label()
        Me.LabelEco7 = New System.Windows.Forms.Label()
        Me.LabelEco8 = New System.Windows.Forms.Label()
        Me.LabelEco9 = New System.Windows.Forms.Label()
        Me.LabelFuelUsed = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabelTemp = New System.Windows.Forms.Label()
        Me.LabelIAS = New System.Windows.Forms.Label()
        Me.LabelTAS = New System.Windows.Forms.Label()
        Me.LabelMaxPax = New System.Windows.Forms.Label()
        Me.LabelFLtime = New System.Windows.Forms.Label()
        Me.LabelOVERSPEED = New System.Windows.Forms.Label()
        Me.LabelVS = New System.Windows.Forms.Label()
        Me.LabelTerrain = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'txtMetarDep
        '
        Me.txtMetarDep.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtMetarDep.ForeColor = System.Drawing.Color.Lime
        Me.txtMetarDep.Location = New System.Drawing.Point(12, 392)
        Me.txtMetarDep.Name = "txtMetarDep"
        Me.txtMetarDep.ReadOnly = True
        Me.txtMetarDep.Size = New System.Drawing.Size(436, 20)
        Me.txtMetarDep.TabIndex = 21
        Me.txtMetarDep.TabStop = False
        '
        'LabelPanelErr
        '
        Me.LabelPanelErr.AutoSize = True
        Me.LabelPanelErr.BackColor = System.Drawing.Color.Transparent
        Me.LabelPanelErr.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPanelErr.ForeColor = System.Drawing.Color.Lime
        Me.LabelPanelErr.Location = New System.Drawing.Point(9, 9)
        Me.LabelPanelErr.Name = "LabelPanelErr"
        Me.LabelPanelErr.Size = New System.Drawing.Size(184, 16)
        Me.LabelPanelErr.TabIndex = 40
        Me.LabelPanelErr.Text = "NorteNor panel Working"
        '
        'txtMetarArr
        '
        Me.txtMetarArr.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtMetarArr.ForeColor = System.Drawing.Color.Lime
        Me.txtMetarArr.Location = New System.Drawing.Point(12, 418)
        Me.txtMetarArr.Name = "txtMetarArr"
        Me.txtMetarArr.ReadOnly = True
        Me.txtMetarArr.Size = New System.Drawing.Size(436, 20)
        Me.txtMetarArr.TabIndex = 41
        Me.txtMetarArr.TabStop = False
        '
        'txtMetarAlt
        '
        Me.txtMetarAlt.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtMetarAlt.ForeColor = System.Drawing.Color.Lime
        Me.txtMetarAlt.Location = New System.Drawing.Point(12, 444)
        Me.txtMetarAlt.Name = "txtMetarAlt"
        Me.txtMetarAlt.ReadOnly = True
        Me.txtMetarAlt.Size = New System.Drawing.Size(436, 20)
        Me.txtMetarAlt.TabIndex = 42
        Me.txtMetarAlt.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Lime
        Me.Label1.Location = New System.Drawing.Point(499, 381)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Dist to dest:"
        '
        'Timer2
        '
        Me.Timer2.Interval = 3000
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Lime
        Me.Label2.Location = New System.Drawing.Point(499, 398)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "Dist to alt :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Lime
        Me.Label3.Location = New System.Drawing.Point(499, 415)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Dist to dep :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Lime
        Me.Label4.Location = New System.Drawing.Point(499, 445)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "ETE to dest :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Lime
        Me.Label5.Location = New System.Drawing.Point(499, 462)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "ETE to alt  :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Lime
        Me.Label6.Location = New System.Drawing.Point(499, 430)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 16)
        Me.Label6.TabIndex = 48
        Me.Label6.Text = "--------------------------"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NorteNor panel"
        Me.NotifyIcon1.Visible = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Lime
        Me.Label7.Location = New System.Drawing.Point(524, 287)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "    Fuel Flow:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Lime
        Me.Label8.Location = New System.Drawing.Point(524, 269)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 16)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Tot Fuel     :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Lime
        Me.Label9.Location = New System.Drawing.Point(524, 323)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Time to Empty:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Lime
        Me.Label10.Location = New System.Drawing.Point(524, 250)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 16)
        Me.Label10.TabIndex = 52
        Me.Label10.Text = "     Kg. / h"
        '
        'txtWind
        '
        Me.txtWind.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtWind.ForeColor = System.Drawing.Color.Lime
        Me.txtWind.Location = New System.Drawing.Point(253, 119)
        Me.txtWind.Name = "txtWind"
        Me.txtWind.ReadOnly = True
        Me.txtWind.Size = New System.Drawing.Size(112, 20)
        Me.txtWind.TabIndex = 53
        Me.txtWind.TabStop = False
        Me.txtWind.Text = "Wind:"
        '
        'txtHdg
        '
        Me.txtHdg.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.txtHdg.ForeColor = System.Drawing.Color.Lime
        Me.txtHdg.Location = New System.Drawing.Point(419, 119)
        Me.txtHdg.Name = "txtHdg"
        Me.txtHdg.ReadOnly = True
        Me.txtHdg.Size = New System.Drawing.Size(67, 20)
        Me.txtHdg.TabIndex = 54
        Me.txtHdg.TabStop = False
        Me.txtHdg.Text = "Thdg: "
        '
        'LabelLat
        '
        Me.LabelLat.AutoSize = True
        Me.LabelLat.BackColor = System.Drawing.Color.Transparent
        Me.LabelLat.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLat.ForeColor = System.Drawing.Color.Silver
        Me.LabelLat.Location = New System.Drawing.Point(323, 185)
        Me.LabelLat.Name = "LabelLat"
        Me.LabelLat.Size = New System.Drawing.Size(16, 16)
        Me.LabelLat.TabIndex = 55
        Me.LabelLat.Text = "."
        '
        'LabelLon
        '
        Me.LabelLon.AutoSize = True
        Me.LabelLon.BackColor = System.Drawing.Color.Transparent
        Me.LabelLon.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLon.ForeColor = System.Drawing.Color.Silver
        Me.LabelLon.Location = New System.Drawing.Point(315, 202)
        Me.LabelLon.Name = "LabelLon"
        Me.LabelLon.Size = New System.Drawing.Size(16, 16)
        Me.LabelLon.TabIndex = 56
        Me.LabelLon.Text = "."
        '
        'LabelTime
        '
        Me.LabelTime.AutoSize = True
        Me.LabelTime.BackColor = System.Drawing.Color.Transparent
        Me.LabelTime.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LabelTime.Location = New System.Drawing.Point(299, 44)
        Me.LabelTime.Name = "LabelTime"
        Me.LabelTime.Size = New System.Drawing.Size(16, 16)
        Me.LabelTime.TabIndex = 57
        Me.LabelTime.Text = "."
        '
        'LabelRadAlt
        '
        Me.LabelRadAlt.AutoSize = True
        Me.LabelRadAlt.BackColor = System.Drawing.Color.Transparent
        Me.LabelRadAlt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRadAlt.ForeColor = System.Drawing.Color.Lime
        Me.LabelRadAlt.Location = New System.Drawing.Point(12, 311)
        Me.LabelRadAlt.Name = "LabelRadAlt"
        Me.LabelRadAlt.Size = New System.Drawing.Size(80, 16)
        Me.LabelRadAlt.TabIndex = 60
        Me.LabelRadAlt.Text = "RadAlt : "
        '
        'LabelAlt
        '
        Me.LabelAlt.AutoSize = True
        Me.LabelAlt.BackColor = System.Drawing.Color.Transparent
        Me.LabelAlt.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAlt.ForeColor = System.Drawing.Color.Lime
        Me.LabelAlt.Location = New System.Drawing.Point(12, 293)
        Me.LabelAlt.Name = "LabelAlt"
        Me.LabelAlt.Size = New System.Drawing.Size(72, 16)
        Me.LabelAlt.TabIndex = 59
        Me.LabelAlt.Text = "ALT    :"
        '
        'LabelGS
        '
        Me.LabelGS.AutoSize = True
        Me.LabelGS.BackColor = System.Drawing.Color.Transparent
        Me.LabelGS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGS.ForeColor = System.Drawing.Color.Lime
        Me.LabelGS.Location = New System.Drawing.Point(12, 277)
        Me.LabelGS.Name = "LabelGS"
        Me.LabelGS.Size = New System.Drawing.Size(72, 16)
        Me.LabelGS.TabIndex = 58
        Me.LabelGS.Text = "GS     :"
        '
        'LabelPax
        '
        Me.LabelPax.AutoSize = True
        Me.LabelPax.BackColor = System.Drawing.Color.Transparent
        Me.LabelPax.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPax.ForeColor = System.Drawing.Color.Lime
        Me.LabelPax.Location = New System.Drawing.Point(11, 153)
        Me.LabelPax.Name = "LabelPax"
        Me.LabelPax.Size = New System.Drawing.Size(104, 16)
        Me.LabelPax.TabIndex = 61
        Me.LabelPax.Text = "pax presume:"
        '
        'LabelPayload
        '
        Me.LabelPayload.AutoSize = True
        Me.LabelPayload.BackColor = System.Drawing.Color.Transparent
        Me.LabelPayload.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPayload.ForeColor = System.Drawing.Color.Lime
        Me.LabelPayload.Location = New System.Drawing.Point(11, 136)
        Me.LabelPayload.Name = "LabelPayload"
        Me.LabelPayload.Size = New System.Drawing.Size(104, 16)
        Me.LabelPayload.TabIndex = 62
        Me.LabelPayload.Text = "Payload kg :"
        '
        'LabelStation
        '
        Me.LabelStation.AutoSize = True
        Me.LabelStation.BackColor = System.Drawing.Color.Transparent
        Me.LabelStation.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStation.ForeColor = System.Drawing.Color.Lime
        Me.LabelStation.Location = New System.Drawing.Point(11, 119)
        Me.LabelStation.Name = "LabelStation"
        Me.LabelStation.Size = New System.Drawing.Size(104, 16)
        Me.LabelStation.TabIndex = 63
        Me.LabelStation.Text = "tot station:"
        '
        'LabelEco1
        '
        Me.LabelEco1.AutoSize = True
        Me.LabelEco1.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco1.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco1.Location = New System.Drawing.Point(542, 68)
        Me.LabelEco1.Name = "LabelEco1"
        Me.LabelEco1.Size = New System.Drawing.Size(160, 16)
        Me.LabelEco1.TabIndex = 64
        Me.LabelEco1.Text = "No Financial Report"
        '
        'LabelEco2
        '
        Me.LabelEco2.AutoSize = True
        Me.LabelEco2.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco2.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco2.Location = New System.Drawing.Point(542, 84)
        Me.LabelEco2.Name = "LabelEco2"
        Me.LabelEco2.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco2.TabIndex = 65
        Me.LabelEco2.Text = "management"
        '
        'LabelEco3
        '
        Me.LabelEco3.AutoSize = True
        Me.LabelEco3.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco3.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco3.Location = New System.Drawing.Point(542, 100)
        Me.LabelEco3.Name = "LabelEco3"
        Me.LabelEco3.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco3.TabIndex = 66
        Me.LabelEco3.Text = "management"
        '
        'LabelEco4
        '
        Me.LabelEco4.AutoSize = True
        Me.LabelEco4.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco4.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco4.Location = New System.Drawing.Point(542, 116)
        Me.LabelEco4.Name = "LabelEco4"
        Me.LabelEco4.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco4.TabIndex = 67
        Me.LabelEco4.Text = "management"
        '
        'LabelEco5
        '
        Me.LabelEco5.AutoSize = True
        Me.LabelEco5.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco5.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco5.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco5.Location = New System.Drawing.Point(542, 132)
        Me.LabelEco5.Name = "LabelEco5"
        Me.LabelEco5.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco5.TabIndex = 68
        Me.LabelEco5.Text = "management"
        '
        'LabelEco6
        '
        Me.LabelEco6.AutoSize = True
        Me.LabelEco6.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco6.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco6.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco6.Location = New System.Drawing.Point(542, 148)
        Me.LabelEco6.Name = "LabelEco6"
        Me.LabelEco6.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco6.TabIndex = 69
        Me.LabelEco6.Text = "management"
        '
        'LabelEco7
        '
        Me.LabelEco7.AutoSize = True
        Me.LabelEco7.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco7.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco7.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco7.Location = New System.Drawing.Point(542, 164)
        Me.LabelEco7.Name = "LabelEco7"
        Me.LabelEco7.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco7.TabIndex = 70
        Me.LabelEco7.Text = "management"
        '
        'LabelEco8
        '
        Me.LabelEco8.AutoSize = True
        Me.LabelEco8.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco8.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco8.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco8.Location = New System.Drawing.Point(542, 180)
        Me.LabelEco8.Name = "LabelEco8"
        Me.LabelEco8.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco8.TabIndex = 71
        Me.LabelEco8.Text = "management"
        '
        'LabelEco9
        '
        Me.LabelEco9.AutoSize = True
        Me.LabelEco9.BackColor = System.Drawing.Color.Transparent
        Me.LabelEco9.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEco9.ForeColor = System.Drawing.Color.Lime
        Me.LabelEco9.Location = New System.Drawing.Point(542, 195)
        Me.LabelEco9.Name = "LabelEco9"
        Me.LabelEco9.Size = New System.Drawing.Size(88, 16)
        Me.LabelEco9.TabIndex = 72
        Me.LabelEco9.Text = "management"
        '
        'LabelFuelUsed
        '
        Me.LabelFuelUsed.AutoSize = True
        Me.LabelFuelUsed.BackColor = System.Drawing.Color.Transparent
        Me.LabelFuelUsed.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFuelUsed.ForeColor = System.Drawing.Color.Lime
        Me.LabelFuelUsed.Location = New System.Drawing.Point(524, 305)
        Me.LabelFuelUsed.Name = "LabelFuelUsed"
        Me.LabelFuelUsed.Size = New System.Drawing.Size(120, 16)
        Me.LabelFuelUsed.TabIndex = 73
        Me.LabelFuelUsed.Text = "Tot Fuel Used:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(24, Byte), Integer), CType(CType(49, Byte), Integer))
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 28)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(171, 13)
        Me.ProgressBar1.TabIndex = 74
        '
        'LabelTemp
        '
        Me.LabelTemp.AutoSize = True
        Me.LabelTemp.BackColor = System.Drawing.Color.Transparent
        Me.LabelTemp.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTemp.ForeColor = System.Drawing.Color.Lime
        Me.LabelTemp.Location = New System.Drawing.Point(12, 327)
        Me.LabelTemp.Name = "LabelTemp"
        Me.LabelTemp.Size = New System.Drawing.Size(80, 16)
        Me.LabelTemp.TabIndex = 75
        Me.LabelTemp.Text = "Temp   : "
        '
        'LabelIAS
        '
        Me.LabelIAS.AutoSize = True
        Me.LabelIAS.BackColor = System.Drawing.Color.Transparent
        Me.LabelIAS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIAS.ForeColor = System.Drawing.Color.Lime
        Me.LabelIAS.Location = New System.Drawing.Point(12, 242)
        Me.LabelIAS.Name = "LabelIAS"
        Me.LabelIAS.Size = New System.Drawing.Size(72, 16)
        Me.LabelIAS.TabIndex = 76
        Me.LabelIAS.Text = "IAS    :"
        '
        'LabelTAS
        '
        Me.LabelTAS.AutoSize = True
        Me.LabelTAS.BackColor = System.Drawing.Color.Transparent
        Me.LabelTAS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTAS.ForeColor = System.Drawing.Color.Lime
        Me.LabelTAS.Location = New System.Drawing.Point(12, 260)
        Me.LabelTAS.Name = "LabelTAS"
        Me.LabelTAS.Size = New System.Drawing.Size(72, 16)
        Me.LabelTAS.TabIndex = 77
        Me.LabelTAS.Text = "TAS    :"
        '
        'LabelMaxPax
        '
        Me.LabelMaxPax.AutoSize = True
        Me.LabelMaxPax.BackColor = System.Drawing.Color.Transparent
        Me.LabelMaxPax.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMaxPax.ForeColor = System.Drawing.Color.Lime
        Me.LabelMaxPax.Location = New System.Drawing.Point(11, 170)
        Me.LabelMaxPax.Name = "LabelMaxPax"
        Me.LabelMaxPax.Size = New System.Drawing.Size(104, 16)
        Me.LabelMaxPax.TabIndex = 78
        Me.LabelMaxPax.Text = "max pax    :"
        '
        'LabelFLtime
        '
        Me.LabelFLtime.AutoSize = True
        Me.LabelFLtime.BackColor = System.Drawing.Color.Transparent
        Me.LabelFLtime.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFLtime.ForeColor = System.Drawing.Color.Lime
        Me.LabelFLtime.Location = New System.Drawing.Point(11, 188)
        Me.LabelFLtime.Name = "LabelFLtime"
        Me.LabelFLtime.Size = New System.Drawing.Size(104, 16)
        Me.LabelFLtime.TabIndex = 79
        Me.LabelFLtime.Text = "Flight time:"
        '
        'LabelOVERSPEED
        '
        Me.LabelOVERSPEED.AutoSize = True
        Me.LabelOVERSPEED.BackColor = System.Drawing.Color.Transparent
        Me.LabelOVERSPEED.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelOVERSPEED.ForeColor = System.Drawing.Color.Red
        Me.LabelOVERSPEED.Location = New System.Drawing.Point(333, 84)
        Me.LabelOVERSPEED.Name = "LabelOVERSPEED"
        Me.LabelOVERSPEED.Size = New System.Drawing.Size(0, 16)
        Me.LabelOVERSPEED.TabIndex = 80
        '
        'LabelVS
        '
        Me.LabelVS.AutoSize = True
        Me.LabelVS.BackColor = System.Drawing.Color.Transparent
        Me.LabelVS.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVS.ForeColor = System.Drawing.Color.Lime
        Me.LabelVS.Location = New System.Drawing.Point(343, 153)
        Me.LabelVS.Name = "LabelVS"
        Me.LabelVS.Size = New System.Drawing.Size(32, 16)
        Me.LabelVS.TabIndex = 81
        Me.LabelVS.Text = "VS:"
        '
        'LabelTerrain
        '
        Me.LabelTerrain.AutoSize = True
        Me.LabelTerrain.BackColor = System.Drawing.Color.Transparent
        Me.LabelTerrain.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTerrain.ForeColor = System.Drawing.Color.Gray
        Me.LabelTerrain.Location = New System.Drawing.Point(173, 329)
        Me.LabelTerrain.Name = "LabelTerrain"
        Me.LabelTerrain.Size = New System.Drawing.Size(88, 16)
        Me.LabelTerrain.TabIndex = 82
        Me.LabelTerrain.Text = "terrain:  "
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(736, 492)
        Me.Controls.Add(Me.LabelTerrain)
        Me.Controls.Add(Me.LabelVS)
        Me.Controls.Add(Me.LabelOVERSPEED)
        Me.Controls.Add(Me.LabelFLtime)
        Me.Controls.Add(Me.LabelMaxPax)
        Me.Controls.Add(Me.LabelTAS)
        Me.Controls.Add(Me.LabelIAS)
        Me.Controls.Add(Me.LabelTemp)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabelFuelUsed)
        Me.Controls.Add(Me.LabelEco9)
        Me.Controls.Add(Me.LabelEco8)
        Me.Controls.Add(Me.LabelEco7)
        Me.Controls.Add(Me.LabelEco6)
        Me.Controls.Add(Me.LabelEco5)
        Me.Controls.Add(Me.LabelEco4)
        Me.Controls.Add(Me.LabelEco3)
        Me.Controls.Add(Me.LabelEco2)
        Me.Controls.Add(Me.LabelEco1)
        Me.Controls.Add(Me.LabelStation)
        Me.Controls.Add(Me.LabelPayload)
        Me.Controls.Add(Me.LabelPax)
        Me.Controls.Add(Me.LabelRadAlt)
        Me.Controls.Add(Me.LabelAlt)
        Me.Controls.Add(Me.LabelGS)
        Me.Controls.Add(Me.LabelTime)
        Me.Controls.Add(Me.LabelLon)
        Me.Controls.Add(Me.LabelLat)
        Me.Controls.Add(Me.txtHdg)
        Me.Controls.Add(Me.txtWind)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtMetarAlt)
        Me.Controls.Add(Me.txtMetarArr)
        Me.Controls.Add(Me.LabelPanelErr)
        Me.Controls.Add(Me.txtMetarDep)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(744, 519)
        Me.MinimumSize = New System.Drawing.Size(744, 519)
        Me.Name = "Form2"
        Me.Text = "NorteNor Panel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtMetarDep As System.Windows.Forms.TextBox
    Friend WithEvents LabelPanelErr As System.Windows.Forms.Label
    Friend WithEvents txtMetarArr As System.Windows.Forms.TextBox
    Friend WithEvents txtMetarAlt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtWind As System.Windows.Forms.TextBox
    Friend WithEvents txtHdg As System.Windows.Forms.TextBox
    Friend WithEvents LabelLat As System.Windows.Forms.Label
    Friend WithEvents LabelLon As System.Windows.Forms.Label
    Friend WithEvents LabelTime As System.Windows.Forms.Label
    Friend WithEvents LabelRadAlt As System.Windows.Forms.Label
    Friend WithEvents LabelAlt As System.Windows.Forms.Label
    Friend WithEvents LabelGS As System.Windows.Forms.Label
    Friend WithEvents LabelPax As System.Windows.Forms.Label
    Friend WithEvents LabelPayload As System.Windows.Forms.Label
    Friend WithEvents LabelStation As System.Windows.Forms.Label
    Friend WithEvents LabelEco1 As System.Windows.Forms.Label
    Friend WithEvents LabelEco2 As System.Windows.Forms.Label
    Friend WithEvents LabelEco3 As System.Windows.Forms.Label
    Friend WithEvents LabelEco4 As System.Windows.Forms.Label
    Friend WithEvents LabelEco5 As System.Windows.Forms.Label
    Friend WithEvents LabelEco6 As System.Windows.Forms.Label
    Friend WithEvents LabelEco7 As System.Windows.Forms.Label
    Friend WithEvents LabelEco8 As System.Windows.Forms.Label
    Friend WithEvents LabelEco9 As System.Windows.Forms.Label
    Friend WithEvents LabelFuelUsed As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelTemp As System.Windows.Forms.Label
    Friend WithEvents LabelIAS As System.Windows.Forms.Label
    Friend WithEvents LabelTAS As System.Windows.Forms.Label
    Friend WithEvents LabelMaxPax As System.Windows.Forms.Label
    Friend WithEvents LabelFLtime As System.Windows.Forms.Label
    Friend WithEvents LabelOVERSPEED As System.Windows.Forms.Label
    Friend WithEvents LabelVS As System.Windows.Forms.Label
    Friend WithEvents LabelTerrain As System.Windows.Forms.Label
End Class
