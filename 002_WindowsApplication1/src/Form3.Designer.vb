<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ButtonBeacon = New System.Windows.Forms.Button()
        Me.PictureTransp = New System.Windows.Forms.PictureBox()
        Me.LabelTransp1 = New System.Windows.Forms.Label()
        Me.ButtonTransp = New System.Windows.Forms.Button()
        Me.LabelTransp2 = New System.Windows.Forms.Label()
        Me.LabelLight = New System.Windows.Forms.Label()
        Me.ButtonLL = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CHK_Tansizione = New System.Windows.Forms.NumericUpDown()
        Me.CHK_checkbox = New System.Windows.Forms.CheckBox()
        Me.txtCHK = New System.Windows.Forms.Label()
        Me.ButtonCHK = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.LabelConsumo = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LabelPaxpan = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNomeInt = New System.Windows.Forms.TextBox()
        Me.txtIcaoInt = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        CType(Me.PictureTransp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CHK_Tansizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonBeacon
        '
        Me.ButtonBeacon.BackColor = System.Drawing.Color.Gray
        Me.ButtonBeacon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBeacon.Location = New System.Drawing.Point(73, 62)
        Me.ButtonBeacon.Name = "ButtonBeacon"
        Me.ButtonBeacon.Size = New System.Drawing.Size(73, 21)
        Me.ButtonBeacon.TabIndex = 169
        Me.ButtonBeacon.Text = "Beacon L."
        Me.ButtonBeacon.UseVisualStyleBackColor = False
        '
        'PictureTransp
        '
        Me.PictureTransp.Image = CType(resources.GetObject("PictureTransp.Image"), System.Drawing.Image)
        Me.PictureTransp.Location = New System.Drawing.Point(5, 5)
        Me.PictureTransp.Name = "PictureTransp"
        Me.PictureTransp.Size = New System.Drawing.Size(115, 52)
        Me.PictureTransp.TabIndex = 161
        Me.PictureTransp.TabStop = False
        '
        'LabelTransp1
        '
        Me.LabelTransp1.AutoSize = True
        Me.LabelTransp1.BackColor = System.Drawing.Color.Black
        Me.LabelTransp1.ForeColor = System.Drawing.Color.Red
        Me.LabelTransp1.Location = New System.Drawing.Point(71, 36)
        Me.LabelTransp1.Name = "LabelTransp1"
        Me.LabelTransp1.Size = New System.Drawing.Size(31, 13)
        Me.LabelTransp1.TabIndex = 164
        Me.LabelTransp1.Text = "1200"
        '
        'ButtonTransp
        '
        Me.ButtonTransp.BackColor = System.Drawing.Color.Maroon
        Me.ButtonTransp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTransp.Location = New System.Drawing.Point(127, 24)
        Me.ButtonTransp.Name = "ButtonTransp"
        Me.ButtonTransp.Size = New System.Drawing.Size(35, 24)
        Me.ButtonTransp.TabIndex = 165
        Me.ButtonTransp.Text = "Off"
        Me.ButtonTransp.UseVisualStyleBackColor = False
        '
        'LabelTransp2
        '
        Me.LabelTransp2.AutoSize = True
        Me.LabelTransp2.BackColor = System.Drawing.Color.Transparent
        Me.LabelTransp2.ForeColor = System.Drawing.Color.Red
        Me.LabelTransp2.Location = New System.Drawing.Point(129, 9)
        Me.LabelTransp2.Name = "LabelTransp2"
        Me.LabelTransp2.Size = New System.Drawing.Size(65, 13)
        Me.LabelTransp2.TabIndex = 166
        Me.LabelTransp2.Text = "Sq. Standby"
        '
        'LabelLight
        '
        Me.LabelLight.AutoSize = True
        Me.LabelLight.BackColor = System.Drawing.Color.Transparent
        Me.LabelLight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLight.ForeColor = System.Drawing.Color.LightGray
        Me.LabelLight.Location = New System.Drawing.Point(-1, 86)
        Me.LabelLight.Name = "LabelLight"
        Me.LabelLight.Size = New System.Drawing.Size(163, 13)
        Me.LabelLight.TabIndex = 167
        Me.LabelLight.Text = "Landing Light OFF - Beacon OFF"
        '
        'ButtonLL
        '
        Me.ButtonLL.BackColor = System.Drawing.Color.Gray
        Me.ButtonLL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLL.Location = New System.Drawing.Point(6, 62)
        Me.ButtonLL.Name = "ButtonLL"
        Me.ButtonLL.Size = New System.Drawing.Size(69, 21)
        Me.ButtonLL.TabIndex = 168
        Me.ButtonLL.Text = "Landing L."
        Me.ButtonLL.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(152, 54)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 28)
        Me.Button1.TabIndex = 170
        Me.Button1.Text = "Start Log"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(-1, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "Transizione Ft."
        '
        'CHK_Tansizione
        '
        Me.CHK_Tansizione.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.CHK_Tansizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Tansizione.Increment = New Decimal(New Integer() {500, 0, 0, 0})
        Me.CHK_Tansizione.Location = New System.Drawing.Point(75, 147)
        Me.CHK_Tansizione.Maximum = New Decimal(New Integer() {19000, 0, 0, 0})
        Me.CHK_Tansizione.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.CHK_Tansizione.Name = "CHK_Tansizione"
        Me.CHK_Tansizione.Size = New System.Drawing.Size(90, 22)
        Me.CHK_Tansizione.TabIndex = 172
        Me.CHK_Tansizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CHK_Tansizione.ThousandsSeparator = True
        Me.CHK_Tansizione.Value = New Decimal(New Integer() {6000, 0, 0, 0})
        '
        'CHK_checkbox
        '
        Me.CHK_checkbox.AutoSize = True
        Me.CHK_checkbox.BackColor = System.Drawing.Color.Transparent
        Me.CHK_checkbox.Location = New System.Drawing.Point(6, 124)
        Me.CHK_checkbox.Name = "CHK_checkbox"
        Me.CHK_checkbox.Size = New System.Drawing.Size(140, 17)
        Me.CHK_checkbox.TabIndex = 171
        Me.CHK_checkbox.Text = "Attiva Checklist Copilota"
        Me.CHK_checkbox.UseVisualStyleBackColor = False
        '
        'txtCHK
        '
        Me.txtCHK.AutoSize = True
        Me.txtCHK.BackColor = System.Drawing.Color.Transparent
        Me.txtCHK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCHK.ForeColor = System.Drawing.Color.Blue
        Me.txtCHK.Location = New System.Drawing.Point(33, 104)
        Me.txtCHK.Name = "txtCHK"
        Me.txtCHK.Size = New System.Drawing.Size(152, 13)
        Me.txtCHK.TabIndex = 174
        Me.txtCHK.Text = "Cockpit Preaparation Checklist"
        '
        'ButtonCHK
        '
        Me.ButtonCHK.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonCHK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCHK.Location = New System.Drawing.Point(0, 102)
        Me.ButtonCHK.Name = "ButtonCHK"
        Me.ButtonCHK.Size = New System.Drawing.Size(32, 19)
        Me.ButtonCHK.TabIndex = 175
        Me.ButtonCHK.Text = "ch"
        Me.ButtonCHK.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1, 233)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 19)
        Me.Button3.TabIndex = 176
        Me.Button3.Text = "fu"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'LabelConsumo
        '
        Me.LabelConsumo.AutoSize = True
        Me.LabelConsumo.BackColor = System.Drawing.Color.Transparent
        Me.LabelConsumo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelConsumo.ForeColor = System.Drawing.Color.Blue
        Me.LabelConsumo.Location = New System.Drawing.Point(34, 237)
        Me.LabelConsumo.Name = "LabelConsumo"
        Me.LabelConsumo.Size = New System.Drawing.Size(77, 13)
        Me.LabelConsumo.TabIndex = 177
        Me.LabelConsumo.Text = "Fuel Prediction"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1, 213)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 19)
        Me.Button4.TabIndex = 178
        Me.Button4.Text = "pa"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'LabelPaxpan
        '
        Me.LabelPaxpan.AutoSize = True
        Me.LabelPaxpan.BackColor = System.Drawing.Color.Transparent
        Me.LabelPaxpan.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPaxpan.ForeColor = System.Drawing.Color.Blue
        Me.LabelPaxpan.Location = New System.Drawing.Point(34, 219)
        Me.LabelPaxpan.Name = "LabelPaxpan"
        Me.LabelPaxpan.Size = New System.Drawing.Size(25, 13)
        Me.LabelPaxpan.TabIndex = 179
        Me.LabelPaxpan.Text = "Pax"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(3, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(167, 13)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Aeroporto intermedio (se utilizzato)"
        '
        'txtNomeInt
        '
        Me.txtNomeInt.BackColor = System.Drawing.Color.Gray
        Me.txtNomeInt.Location = New System.Drawing.Point(60, 187)
        Me.txtNomeInt.Name = "txtNomeInt"
        Me.txtNomeInt.ReadOnly = True
        Me.txtNomeInt.Size = New System.Drawing.Size(161, 20)
        Me.txtNomeInt.TabIndex = 184
        '
        'txtIcaoInt
        '
        Me.txtIcaoInt.BackColor = System.Drawing.Color.Silver
        Me.txtIcaoInt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoInt.Location = New System.Drawing.Point(4, 187)
        Me.txtIcaoInt.MaxLength = 4
        Me.txtIcaoInt.Name = "txtIcaoInt"
        Me.txtIcaoInt.Size = New System.Drawing.Size(50, 20)
        Me.txtIcaoInt.TabIndex = 183
        Me.txtIcaoInt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.Silver
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextBox2.Location = New System.Drawing.Point(4, 187)
        Me.TextBox2.MaxLength = 4
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(50, 20)
        Me.TextBox2.TabIndex = 183
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(228, 254)
        Me.Controls.Add(Me.txtNomeInt)
        Me.Controls.Add(Me.txtIcaoInt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelPaxpan)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LabelConsumo)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.ButtonCHK)
        Me.Controls.Add(Me.txtCHK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CHK_Tansizione)
        Me.Controls.Add(Me.CHK_checkbox)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ButtonBeacon)
        Me.Controls.Add(Me.ButtonLL)
        Me.Controls.Add(Me.LabelLight)
        Me.Controls.Add(Me.LabelTransp2)
        Me.Controls.Add(Me.ButtonTransp)
        Me.Controls.Add(Me.LabelTransp1)
        Me.Controls.Add(Me.PictureTransp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form3"
        Me.Text = "MDA Gauge"
        CType(Me.PictureTransp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CHK_Tansizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonBeacon As System.Windows.Forms.Button
    Friend WithEvents PictureTransp As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTransp1 As System.Windows.Forms.Label
    Friend WithEvents ButtonTransp As System.Windows.Forms.Button
    Friend WithEvents LabelTransp2 As System.Windows.Forms.Label
    Friend WithEvents LabelLight As System.Windows.Forms.Label
    Friend WithEvents ButtonLL As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CHK_Tansizione As System.Windows.Forms.NumericUpDown
    Friend WithEvents CHK_checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents txtCHK As System.Windows.Forms.Label
    Friend WithEvents ButtonCHK As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents LabelConsumo As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents LabelPaxpan As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNomeInt As System.Windows.Forms.TextBox
    Friend WithEvents txtIcaoInt As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
End Class
