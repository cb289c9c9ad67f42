<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormPrincipal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrincipal))
        PanelBarraTitulo = New Panel()
        btnMinimizar = New PictureBox()
        btnCerrar = New PictureBox()
        PanelMenu = New Panel()
        btnSimbrief = New Button()
        btnXSNacars = New Button()
        btnReserva = New Button()
        btnMisDatos = New Button()
        btnVolar = New Button()
        btnInicio = New Button()
        Panel1 = New Panel()
        PictureBox1 = New PictureBox()
        PanelContenedor = New Panel()
        ColorDialog1 = New ColorDialog()
        ColorDialog2 = New ColorDialog()
        Button1 = New Button()
        PanelBarraTitulo.SuspendLayout()
        CType(btnMinimizar, ComponentModel.ISupportInitialize).BeginInit()
        CType(btnCerrar, ComponentModel.ISupportInitialize).BeginInit()
        PanelMenu.SuspendLayout()
        Panel1.SuspendLayout()
        CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' PanelBarraTitulo
        ' 
        PanelBarraTitulo.BackColor = Color.FromArgb(CByte(31), CByte(30), CByte(68))
        PanelBarraTitulo.Controls.Add(btnMinimizar)
        PanelBarraTitulo.Controls.Add(btnCerrar)
        PanelBarraTitulo.Dock = DockStyle.Top
        PanelBarraTitulo.Location = New Point(0, 0)
        PanelBarraTitulo.Name = "PanelBarraTitulo"
        PanelBarraTitulo.Size = New Size(1061, 40)
        PanelBarraTitulo.TabIndex = 0
        ' 
        ' btnMinimizar
        ' 
        btnMinimizar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnMinimizar.Cursor = Cursors.Hand
        btnMinimizar.Image = CType(resources.GetObject("btnMinimizar.Image"), Image)
        btnMinimizar.Location = New Point(978, 3)
        btnMinimizar.Name = "btnMinimizar"
        btnMinimizar.Size = New Size(40, 40)
        btnMinimizar.SizeMode = PictureBoxSizeMode.AutoSize
        btnMinimizar.TabIndex = 2
        btnMinimizar.TabStop = False
        ' 
        ' btnCerrar
        ' 
        btnCerrar.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnCerrar.Cursor = Cursors.Hand
        btnCerrar.Image = CType(resources.GetObject("btnCerrar.Image"), Image)
        btnCerrar.Location = New Point(1023, 2)
        btnCerrar.Name = "btnCerrar"
        btnCerrar.Size = New Size(40, 40)
        btnCerrar.SizeMode = PictureBoxSizeMode.AutoSize
        btnCerrar.TabIndex = 0
        btnCerrar.TabStop = False
        ' 
        ' PanelMenu
        ' 
        PanelMenu.BackColor = Color.FromArgb(CByte(31), CByte(30), CByte(68))
        PanelMenu.Controls.Add(Button1)
        PanelMenu.Controls.Add(btnSimbrief)
        PanelMenu.Controls.Add(btnXSNacars)
        PanelMenu.Controls.Add(btnReserva)
        PanelMenu.Controls.Add(btnMisDatos)
        PanelMenu.Controls.Add(btnVolar)
        PanelMenu.Controls.Add(btnInicio)
        PanelMenu.Controls.Add(Panel1)
        PanelMenu.Location = New Point(0, 40)
        PanelMenu.Name = "PanelMenu"
        PanelMenu.Size = New Size(192, 589)
        PanelMenu.TabIndex = 1
        ' 
        ' btnSimbrief
        ' 
        btnSimbrief.Cursor = Cursors.Hand
        btnSimbrief.Enabled = False
        btnSimbrief.FlatStyle = FlatStyle.Flat
        btnSimbrief.ForeColor = Color.Gainsboro
        btnSimbrief.Image = My.Resources.Resources.tablet
        btnSimbrief.ImageAlign = ContentAlignment.MiddleLeft
        btnSimbrief.Location = New Point(12, 335)
        btnSimbrief.Name = "btnSimbrief"
        btnSimbrief.Size = New Size(168, 47)
        btnSimbrief.TabIndex = 5
        btnSimbrief.Text = "Mi Simbrief"
        btnSimbrief.UseVisualStyleBackColor = True
        ' 
        ' btnXSNacars
        ' 
        btnXSNacars.Cursor = Cursors.Hand
        btnXSNacars.Enabled = False
        btnXSNacars.FlatStyle = FlatStyle.Flat
        btnXSNacars.ForeColor = Color.Gainsboro
        btnXSNacars.Image = My.Resources.Resources.logoPequeño
        btnXSNacars.ImageAlign = ContentAlignment.MiddleLeft
        btnXSNacars.Location = New Point(12, 518)
        btnXSNacars.Name = "btnXSNacars"
        btnXSNacars.Size = New Size(168, 47)
        btnXSNacars.TabIndex = 4
        btnXSNacars.Text = "XSNacars"
        btnXSNacars.UseVisualStyleBackColor = True
        ' 
        ' btnReserva
        ' 
        btnReserva.Cursor = Cursors.Hand
        btnReserva.FlatStyle = FlatStyle.Flat
        btnReserva.ForeColor = Color.Gainsboro
        btnReserva.Image = My.Resources.Resources.reserva
        btnReserva.ImageAlign = ContentAlignment.MiddleLeft
        btnReserva.Location = New Point(12, 279)
        btnReserva.Name = "btnReserva"
        btnReserva.Size = New Size(168, 47)
        btnReserva.TabIndex = 3
        btnReserva.Text = "Reserva"
        btnReserva.UseVisualStyleBackColor = True
        ' 
        ' btnMisDatos
        ' 
        btnMisDatos.Cursor = Cursors.Hand
        btnMisDatos.FlatStyle = FlatStyle.Flat
        btnMisDatos.ForeColor = Color.Gainsboro
        btnMisDatos.Image = My.Resources.Resources.usuario
        btnMisDatos.ImageAlign = ContentAlignment.MiddleLeft
        btnMisDatos.Location = New Point(12, 173)
        btnMisDatos.Name = "btnMisDatos"
        btnMisDatos.Size = New Size(168, 47)
        btnMisDatos.TabIndex = 3
        btnMisDatos.Text = "Mis datos"
        btnMisDatos.UseVisualStyleBackColor = True
        ' 
        ' btnVolar
        ' 
        btnVolar.Cursor = Cursors.Hand
        btnVolar.FlatStyle = FlatStyle.Flat
        btnVolar.ForeColor = Color.Gainsboro
        btnVolar.Image = CType(resources.GetObject("btnVolar.Image"), Image)
        btnVolar.ImageAlign = ContentAlignment.MiddleLeft
        btnVolar.Location = New Point(12, 226)
        btnVolar.Name = "btnVolar"
        btnVolar.Size = New Size(168, 47)
        btnVolar.TabIndex = 2
        btnVolar.Text = "Volar"
        btnVolar.UseVisualStyleBackColor = True
        ' 
        ' btnInicio
        ' 
        btnInicio.Cursor = Cursors.Hand
        btnInicio.FlatStyle = FlatStyle.Flat
        btnInicio.ForeColor = Color.Gainsboro
        btnInicio.Image = CType(resources.GetObject("btnInicio.Image"), Image)
        btnInicio.ImageAlign = ContentAlignment.MiddleLeft
        btnInicio.Location = New Point(12, 120)
        btnInicio.Name = "btnInicio"
        btnInicio.Size = New Size(168, 47)
        btnInicio.TabIndex = 1
        btnInicio.Text = "Inicio"
        btnInicio.UseVisualStyleBackColor = True
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(PictureBox1)
        Panel1.Dock = DockStyle.Top
        Panel1.Location = New Point(0, 0)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(192, 100)
        Panel1.TabIndex = 0
        ' 
        ' PictureBox1
        ' 
        PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), Image)
        PictureBox1.Location = New Point(46, 6)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New Size(100, 91)
        PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        ' 
        ' PanelContenedor
        ' 
        PanelContenedor.BackColor = SystemColors.ActiveCaption
        PanelContenedor.Location = New Point(192, 40)
        PanelContenedor.Name = "PanelContenedor"
        PanelContenedor.Size = New Size(872, 588)
        PanelContenedor.TabIndex = 2
        ' 
        ' Button1
        ' 
        Button1.Cursor = Cursors.Hand
        Button1.Enabled = False
        Button1.FlatStyle = FlatStyle.Flat
        Button1.ForeColor = Color.Gainsboro
        Button1.Image = My.Resources.Resources.volar
        Button1.ImageAlign = ContentAlignment.MiddleLeft
        Button1.Location = New Point(12, 388)
        Button1.Name = "Button1"
        Button1.Size = New Size(168, 47)
        Button1.TabIndex = 6
        Button1.Text = "Mi Flota"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' FormPrincipal
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1061, 628)
        Controls.Add(PanelMenu)
        Controls.Add(PanelContenedor)
        Controls.Add(PanelBarraTitulo)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "FormPrincipal"
        Text = "Form1"
        PanelBarraTitulo.ResumeLayout(False)
        PanelBarraTitulo.PerformLayout()
        CType(btnMinimizar, ComponentModel.ISupportInitialize).EndInit()
        CType(btnCerrar, ComponentModel.ISupportInitialize).EndInit()
        PanelMenu.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents PanelBarraTitulo As Panel
    Friend WithEvents btnMinimizar As PictureBox
    Friend WithEvents btnCerrar As PictureBox
    Friend WithEvents PanelMenu As Panel
    Friend WithEvents PanelContenedor As Panel
    Friend WithEvents btnInicio As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnVolar As Button
    Friend WithEvents btnMisDatos As Button
    Friend WithEvents btnReserva As Button
    Friend WithEvents btnXSNacars As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ColorDialog2 As ColorDialog
    Friend WithEvents btnSimbrief As Button
    Friend WithEvents Button1 As Button
End Class
