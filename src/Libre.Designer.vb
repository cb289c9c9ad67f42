<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Libre
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxDestino = New System.Windows.Forms.TextBox()
        Me.TextBoxOrigen = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelDistancia = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LabelDestino = New System.Windows.Forms.Label()
        Me.LabelOrigen = New System.Windows.Forms.Label()
        Me.TextBoxCombustible = New System.Windows.Forms.TextBox()
        Me.TextBoxAltitud = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxRuta = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(276, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 15)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "flotaID"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(199, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Aeronave"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.Navy
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.ForeColor = System.Drawing.Color.Gainsboro
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(276, 116)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox1.TabIndex = 26
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.Navy
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox2.ForeColor = System.Drawing.Color.Gainsboro
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(276, 155)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(121, 23)
        Me.ComboBox2.TabIndex = 27
        Me.ComboBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(199, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 15)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Matricula"
        Me.Label3.Visible = False
        '
        'TextBoxDestino
        '
        Me.TextBoxDestino.BackColor = System.Drawing.Color.Navy
        Me.TextBoxDestino.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxDestino.ForeColor = System.Drawing.Color.Gainsboro
        Me.TextBoxDestino.Location = New System.Drawing.Point(92, 44)
        Me.TextBoxDestino.Name = "TextBoxDestino"
        Me.TextBoxDestino.Size = New System.Drawing.Size(100, 16)
        Me.TextBoxDestino.TabIndex = 33
        '
        'TextBoxOrigen
        '
        Me.TextBoxOrigen.BackColor = System.Drawing.Color.Navy
        Me.TextBoxOrigen.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxOrigen.ForeColor = System.Drawing.Color.Gainsboro
        Me.TextBoxOrigen.Location = New System.Drawing.Point(92, 13)
        Me.TextBoxOrigen.Name = "TextBoxOrigen"
        Me.TextBoxOrigen.Size = New System.Drawing.Size(100, 16)
        Me.TextBoxOrigen.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 15)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Origen"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 15)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Destino"
        '
        'LabelDistancia
        '
        Me.LabelDistancia.AutoSize = True
        Me.LabelDistancia.Location = New System.Drawing.Point(475, 171)
        Me.LabelDistancia.Name = "LabelDistancia"
        Me.LabelDistancia.Size = New System.Drawing.Size(55, 15)
        Me.LabelDistancia.TabIndex = 38
        Me.LabelDistancia.Text = "Distancia"
        Me.LabelDistancia.Visible = False
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.aceptar
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(92, 199)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(121, 31)
        Me.Button1.TabIndex = 37
        Me.Button1.Text = "Comprobar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LabelDestino
        '
        Me.LabelDestino.AutoSize = True
        Me.LabelDestino.Location = New System.Drawing.Point(475, 144)
        Me.LabelDestino.Name = "LabelDestino"
        Me.LabelDestino.Size = New System.Drawing.Size(47, 15)
        Me.LabelDestino.TabIndex = 36
        Me.LabelDestino.Text = "Destino"
        Me.LabelDestino.Visible = False
        '
        'LabelOrigen
        '
        Me.LabelOrigen.AutoSize = True
        Me.LabelOrigen.Location = New System.Drawing.Point(475, 113)
        Me.LabelOrigen.Name = "LabelOrigen"
        Me.LabelOrigen.Size = New System.Drawing.Size(43, 15)
        Me.LabelOrigen.TabIndex = 35
        Me.LabelOrigen.Text = "Origen"
        Me.LabelOrigen.Visible = False
        '
        'TextBoxCombustible
        '
        Me.TextBoxCombustible.BackColor = System.Drawing.Color.Navy
        Me.TextBoxCombustible.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxCombustible.ForeColor = System.Drawing.Color.Gainsboro
        Me.TextBoxCombustible.Location = New System.Drawing.Point(311, 43)
        Me.TextBoxCombustible.Name = "TextBoxCombustible"
        Me.TextBoxCombustible.Size = New System.Drawing.Size(100, 16)
        Me.TextBoxCombustible.TabIndex = 42
        '
        'TextBoxAltitud
        '
        Me.TextBoxAltitud.BackColor = System.Drawing.Color.Navy
        Me.TextBoxAltitud.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxAltitud.ForeColor = System.Drawing.Color.Gainsboro
        Me.TextBoxAltitud.Location = New System.Drawing.Point(311, 12)
        Me.TextBoxAltitud.Name = "TextBoxAltitud"
        Me.TextBoxAltitud.Size = New System.Drawing.Size(100, 16)
        Me.TextBoxAltitud.TabIndex = 41
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(225, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 15)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Altitud"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(225, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 15)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "Combustible"
        '
        'TextBoxRuta
        '
        Me.TextBoxRuta.BackColor = System.Drawing.Color.Navy
        Me.TextBoxRuta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBoxRuta.ForeColor = System.Drawing.Color.Gainsboro
        Me.TextBoxRuta.Location = New System.Drawing.Point(92, 86)
        Me.TextBoxRuta.Multiline = True
        Me.TextBoxRuta.Name = "TextBoxRuta"
        Me.TextBoxRuta.Size = New System.Drawing.Size(319, 93)
        Me.TextBoxRuta.TabIndex = 44
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 87)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(31, 15)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Ruta"
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Image = My.Resources.Resources.aceptar
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(288, 429)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(121, 31)
        Me.Button2.TabIndex = 45
        Me.Button2.Text = "Reservar"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TextBoxRuta)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBoxOrigen)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TextBoxDestino)
        Me.Panel1.Controls.Add(Me.TextBoxCombustible)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextBoxAltitud)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(196, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(423, 239)
        Me.Panel1.TabIndex = 47
        '
        'Libre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(872, 588)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LabelDistancia)
        Me.Controls.Add(Me.LabelDestino)
        Me.Controls.Add(Me.LabelOrigen)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label3)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Libre"
        Me.Text = "Libre"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxDestino As TextBox
    Friend WithEvents TextBoxOrigen As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LabelDistancia As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents LabelDestino As Label
    Friend WithEvents LabelOrigen As Label
    Friend WithEvents TextBoxCombustible As TextBox
    Friend WithEvents TextBoxAltitud As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBoxRuta As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel1 As Panel
End Class
