<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAereo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIcaoDep = New System.Windows.Forms.TextBox()
        Me.txtIcaoArr = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MigliaH = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FuelMaxLib = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtConsumo = New System.Windows.Forms.TextBox()
        Me.ButtonLeggi = New System.Windows.Forms.Button()
        Me.ButtonConsumi = New System.Windows.Forms.Button()
        Me.ButtonCalcola = New System.Windows.Forms.Button()
        Me.ButtonSalva = New System.Windows.Forms.Button()
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.txtErr = New System.Windows.Forms.TextBox()
        CType(Me.FuelMaxLib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Aereo (cod. Iata)"
        '
        'txtAereo
        '
        Me.txtAereo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtAereo.Location = New System.Drawing.Point(150, 12)
        Me.txtAereo.MaxLength = 3
        Me.txtAereo.Name = "txtAereo"
        Me.txtAereo.Size = New System.Drawing.Size(60, 20)
        Me.txtAereo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Partenza - Destinazione"
        '
        'txtIcaoDep
        '
        Me.txtIcaoDep.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoDep.Location = New System.Drawing.Point(150, 38)
        Me.txtIcaoDep.MaxLength = 4
        Me.txtIcaoDep.Name = "txtIcaoDep"
        Me.txtIcaoDep.Size = New System.Drawing.Size(60, 20)
        Me.txtIcaoDep.TabIndex = 1
        '
        'txtIcaoArr
        '
        Me.txtIcaoArr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIcaoArr.Location = New System.Drawing.Point(216, 38)
        Me.txtIcaoArr.MaxLength = 4
        Me.txtIcaoArr.Name = "txtIcaoArr"
        Me.txtIcaoArr.Size = New System.Drawing.Size(60, 20)
        Me.txtIcaoArr.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Miglia orarie"
        '
        'MigliaH
        '
        Me.MigliaH.Location = New System.Drawing.Point(150, 64)
        Me.MigliaH.Name = "MigliaH"
        Me.MigliaH.Size = New System.Drawing.Size(60, 20)
        Me.MigliaH.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Capienza massima (lbs)"
        '
        'FuelMaxLib
        '
        Me.FuelMaxLib.Location = New System.Drawing.Point(150, 90)
        Me.FuelMaxLib.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.FuelMaxLib.Name = "FuelMaxLib"
        Me.FuelMaxLib.Size = New System.Drawing.Size(90, 20)
        Me.FuelMaxLib.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Consumo orario (kg)"
        '
        'txtConsumo
        '
        Me.txtConsumo.Location = New System.Drawing.Point(150, 116)
        Me.txtConsumo.Name = "txtConsumo"
        Me.txtConsumo.Size = New System.Drawing.Size(60, 20)
        Me.txtConsumo.TabIndex = 5
        '
        'ButtonLeggi
        '
        Me.ButtonLeggi.Location = New System.Drawing.Point(290, 10)
        Me.ButtonLeggi.Name = "ButtonLeggi"
        Me.ButtonLeggi.Size = New System.Drawing.Size(130, 23)
        Me.ButtonLeggi.TabIndex = 6
        Me.ButtonLeggi.Text = "Leggi aereo"
        '
        'ButtonConsumi
        '
        Me.ButtonConsumi.Location = New System.Drawing.Point(290, 114)
        Me.ButtonConsumi.Name = "ButtonConsumi"
        Me.ButtonConsumi.Size = New System.Drawing.Size(130, 23)
        Me.ButtonConsumi.TabIndex = 7
        Me.ButtonConsumi.Text = "Consumo compagnia"
        '
        'ButtonCalcola
        '
        Me.ButtonCalcola.Location = New System.Drawing.Point(290, 36)
        Me.ButtonCalcola.Name = "ButtonCalcola"
        Me.ButtonCalcola.Size = New System.Drawing.Size(130, 23)
        Me.ButtonCalcola.TabIndex = 8
        Me.ButtonCalcola.Text = "Calcola"
        '
        'ButtonSalva
        '
        Me.ButtonSalva.Location = New System.Drawing.Point(290, 88)
        Me.ButtonSalva.Name = "ButtonSalva"
        Me.ButtonSalva.Size = New System.Drawing.Size(130, 23)
        Me.ButtonSalva.TabIndex = 9
        Me.ButtonSalva.Text = "Salva"
        '
        'txtOutput
        '
        Me.txtOutput.Location = New System.Drawing.Point(12, 148)
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.Size = New System.Drawing.Size(408, 60)
        Me.txtOutput.TabIndex = 10
        '
        'txtErr
        '
        Me.txtErr.ForeColor = System.Drawing.Color.Red
        Me.txtErr.Location = New System.Drawing.Point(12, 216)
        Me.txtErr.Multiline = True
        Me.txtErr.Name = "txtErr"
        Me.txtErr.Size = New System.Drawing.Size(408, 50)
        Me.txtErr.TabIndex = 11
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 278)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAereo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtIcaoDep)
        Me.Controls.Add(Me.txtIcaoArr)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MigliaH)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.FuelMaxLib)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtConsumo)
        Me.Controls.Add(Me.ButtonLeggi)
        Me.Controls.Add(Me.ButtonConsumi)
        Me.Controls.Add(Me.ButtonCalcola)
        Me.Controls.Add(Me.ButtonSalva)
        Me.Controls.Add(Me.txtOutput)
        Me.Controls.Add(Me.txtErr)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "MEDfuelplanner"
        CType(Me.FuelMaxLib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtAereo As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtIcaoDep As TextBox
    Friend WithEvents txtIcaoArr As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents MigliaH As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents FuelMaxLib As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents txtConsumo As TextBox
    Friend WithEvents ButtonLeggi As Button
    Friend WithEvents ButtonConsumi As Button
    Friend WithEvents ButtonCalcola As Button
    Friend WithEvents ButtonSalva As Button
    Friend WithEvents txtOutput As TextBox
    Friend WithEvents txtErr As TextBox
End Class
