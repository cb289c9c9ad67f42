<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MisDatos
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
        btnMiAeropuerto = New Button()
        btnMiCuenta = New Button()
        Button1 = New Button()
        SuspendLayout()
        ' 
        ' btnMiAeropuerto
        ' 
        btnMiAeropuerto.Cursor = Cursors.Hand
        btnMiAeropuerto.FlatStyle = FlatStyle.Flat
        btnMiAeropuerto.ForeColor = Color.Gainsboro
        btnMiAeropuerto.Image = My.Resources.Resources.Aeropuerto
        btnMiAeropuerto.ImageAlign = ContentAlignment.MiddleLeft
        btnMiAeropuerto.Location = New Point(336, 219)
        btnMiAeropuerto.Name = "btnMiAeropuerto"
        btnMiAeropuerto.Size = New Size(168, 47)
        btnMiAeropuerto.TabIndex = 4
        btnMiAeropuerto.Text = "Mi Aeropuerto"
        btnMiAeropuerto.UseVisualStyleBackColor = True
        ' 
        ' btnMiCuenta
        ' 
        btnMiCuenta.Cursor = Cursors.Hand
        btnMiCuenta.FlatStyle = FlatStyle.Flat
        btnMiCuenta.ForeColor = Color.Gainsboro
        btnMiCuenta.Image = My.Resources.Resources.usuario
        btnMiCuenta.ImageAlign = ContentAlignment.MiddleLeft
        btnMiCuenta.Location = New Point(336, 284)
        btnMiCuenta.Name = "btnMiCuenta"
        btnMiCuenta.Size = New Size(168, 47)
        btnMiCuenta.TabIndex = 5
        btnMiCuenta.Text = "Mi Cuenta"
        btnMiCuenta.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Cursor = Cursors.Hand
        Button1.FlatStyle = FlatStyle.Flat
        Button1.ForeColor = Color.Gainsboro
        Button1.Image = My.Resources.Resources.volar
        Button1.ImageAlign = ContentAlignment.MiddleLeft
        Button1.Location = New Point(336, 348)
        Button1.Name = "Button1"
        Button1.Size = New Size(168, 47)
        Button1.TabIndex = 6
        Button1.Text = "Mis vuelos"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' MisDatos
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(31), CByte(30), CByte(68))
        ClientSize = New Size(872, 588)
        Controls.Add(Button1)
        Controls.Add(btnMiCuenta)
        Controls.Add(btnMiAeropuerto)
        ForeColor = Color.Gainsboro
        FormBorderStyle = FormBorderStyle.None
        Name = "MisDatos"
        Text = "MisDatos"
        ResumeLayout(False)
    End Sub

    Friend WithEvents btnMiAeropuerto As Button
    Friend WithEvents btnMiCuenta As Button
    Friend WithEvents Button1 As Button
End Class
