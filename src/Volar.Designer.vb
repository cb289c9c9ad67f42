<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Volar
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Volar))
        btnLibre = New Button()
        btnLibreSimbrief = New Button()
        btnCarrera = New Button()
        btnCarreraSimbrief = New Button()
        btnTour = New Button()
        btnTourSimbrief = New Button()
        btnEvento = New Button()
        btnEventoSimbrief = New Button()
        SuspendLayout()
        ' 
        ' btnLibre
        ' 
        btnLibre.Cursor = Cursors.Hand
        btnLibre.FlatStyle = FlatStyle.Flat
        btnLibre.ForeColor = Color.Gainsboro
        btnLibre.Image = CType(resources.GetObject("btnLibre.Image"), Image)
        btnLibre.ImageAlign = ContentAlignment.MiddleLeft
        btnLibre.Location = New Point(218, 160)
        btnLibre.Name = "btnLibre"
        btnLibre.Size = New Size(168, 47)
        btnLibre.TabIndex = 3
        btnLibre.Text = "Libre"
        btnLibre.TextImageRelation = TextImageRelation.ImageBeforeText
        btnLibre.UseVisualStyleBackColor = True
        ' 
        ' btnLibreSimbrief
        ' 
        btnLibreSimbrief.Cursor = Cursors.Hand
        btnLibreSimbrief.FlatStyle = FlatStyle.Flat
        btnLibreSimbrief.ForeColor = Color.Gainsboro
        btnLibreSimbrief.Image = CType(resources.GetObject("btnLibreSimbrief.Image"), Image)
        btnLibreSimbrief.ImageAlign = ContentAlignment.MiddleLeft
        btnLibreSimbrief.Location = New Point(412, 160)
        btnLibreSimbrief.Name = "btnLibreSimbrief"
        btnLibreSimbrief.Size = New Size(168, 47)
        btnLibreSimbrief.TabIndex = 4
        btnLibreSimbrief.Text = "Libre Simrief"
        btnLibreSimbrief.TextImageRelation = TextImageRelation.ImageBeforeText
        btnLibreSimbrief.UseVisualStyleBackColor = True
        ' 
        ' btnCarrera
        ' 
        btnCarrera.Cursor = Cursors.Hand
        btnCarrera.FlatStyle = FlatStyle.Flat
        btnCarrera.ForeColor = Color.Gainsboro
        btnCarrera.Image = CType(resources.GetObject("btnCarrera.Image"), Image)
        btnCarrera.ImageAlign = ContentAlignment.MiddleLeft
        btnCarrera.Location = New Point(218, 228)
        btnCarrera.Name = "btnCarrera"
        btnCarrera.Size = New Size(168, 47)
        btnCarrera.TabIndex = 5
        btnCarrera.Text = "Carrera"
        btnCarrera.TextImageRelation = TextImageRelation.ImageBeforeText
        btnCarrera.UseVisualStyleBackColor = True
        ' 
        ' btnCarreraSimbrief
        ' 
        btnCarreraSimbrief.Cursor = Cursors.Hand
        btnCarreraSimbrief.FlatStyle = FlatStyle.Flat
        btnCarreraSimbrief.ForeColor = Color.Gainsboro
        btnCarreraSimbrief.Image = CType(resources.GetObject("btnCarreraSimbrief.Image"), Image)
        btnCarreraSimbrief.ImageAlign = ContentAlignment.MiddleLeft
        btnCarreraSimbrief.Location = New Point(412, 228)
        btnCarreraSimbrief.Name = "btnCarreraSimbrief"
        btnCarreraSimbrief.Size = New Size(168, 47)
        btnCarreraSimbrief.TabIndex = 6
        btnCarreraSimbrief.Text = "Carrera Simbrief"
        btnCarreraSimbrief.TextImageRelation = TextImageRelation.ImageBeforeText
        btnCarreraSimbrief.UseVisualStyleBackColor = True
        ' 
        ' btnTour
        ' 
        btnTour.Cursor = Cursors.Hand
        btnTour.FlatStyle = FlatStyle.Flat
        btnTour.ForeColor = Color.Gainsboro
        btnTour.Image = CType(resources.GetObject("btnTour.Image"), Image)
        btnTour.ImageAlign = ContentAlignment.MiddleLeft
        btnTour.Location = New Point(218, 296)
        btnTour.Name = "btnTour"
        btnTour.Size = New Size(168, 47)
        btnTour.TabIndex = 7
        btnTour.Text = "Tour"
        btnTour.TextImageRelation = TextImageRelation.ImageBeforeText
        btnTour.UseVisualStyleBackColor = True
        ' 
        ' btnTourSimbrief
        ' 
        btnTourSimbrief.Cursor = Cursors.Hand
        btnTourSimbrief.FlatStyle = FlatStyle.Flat
        btnTourSimbrief.ForeColor = Color.Gainsboro
        btnTourSimbrief.Image = CType(resources.GetObject("btnTourSimbrief.Image"), Image)
        btnTourSimbrief.ImageAlign = ContentAlignment.MiddleLeft
        btnTourSimbrief.Location = New Point(412, 296)
        btnTourSimbrief.Name = "btnTourSimbrief"
        btnTourSimbrief.Size = New Size(168, 47)
        btnTourSimbrief.TabIndex = 8
        btnTourSimbrief.Text = "Tour Simbrief"
        btnTourSimbrief.TextImageRelation = TextImageRelation.ImageBeforeText
        btnTourSimbrief.UseVisualStyleBackColor = True
        ' 
        ' btnEvento
        ' 
        btnEvento.Cursor = Cursors.Hand
        btnEvento.FlatStyle = FlatStyle.Flat
        btnEvento.ForeColor = Color.Gainsboro
        btnEvento.Image = CType(resources.GetObject("btnEvento.Image"), Image)
        btnEvento.ImageAlign = ContentAlignment.MiddleLeft
        btnEvento.Location = New Point(218, 363)
        btnEvento.Name = "btnEvento"
        btnEvento.Size = New Size(168, 47)
        btnEvento.TabIndex = 9
        btnEvento.Text = "Evento"
        btnEvento.TextImageRelation = TextImageRelation.ImageBeforeText
        btnEvento.UseVisualStyleBackColor = True
        ' 
        ' btnEventoSimbrief
        ' 
        btnEventoSimbrief.Cursor = Cursors.Hand
        btnEventoSimbrief.FlatStyle = FlatStyle.Flat
        btnEventoSimbrief.ForeColor = Color.Gainsboro
        btnEventoSimbrief.Image = CType(resources.GetObject("btnEventoSimbrief.Image"), Image)
        btnEventoSimbrief.ImageAlign = ContentAlignment.MiddleLeft
        btnEventoSimbrief.Location = New Point(412, 363)
        btnEventoSimbrief.Name = "btnEventoSimbrief"
        btnEventoSimbrief.Size = New Size(168, 47)
        btnEventoSimbrief.TabIndex = 10
        btnEventoSimbrief.Text = "Evento Simbrief"
        btnEventoSimbrief.TextImageRelation = TextImageRelation.ImageBeforeText
        btnEventoSimbrief.UseVisualStyleBackColor = True
        ' 
        ' Volar
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(31), CByte(30), CByte(68))
        ClientSize = New Size(872, 588)
        Controls.Add(btnEventoSimbrief)
        Controls.Add(btnEvento)
        Controls.Add(btnTourSimbrief)
        Controls.Add(btnTour)
        Controls.Add(btnCarreraSimbrief)
        Controls.Add(btnCarrera)
        Controls.Add(btnLibreSimbrief)
        Controls.Add(btnLibre)
        ForeColor = Color.Gainsboro
        FormBorderStyle = FormBorderStyle.None
        Name = "Volar"
        Text = "Volar"
        ResumeLayout(False)
    End Sub

    Friend WithEvents btnLibre As Button
    Friend WithEvents btnLibreSimbrief As Button
    Friend WithEvents btnCarrera As Button
    Friend WithEvents btnCarreraSimbrief As Button
    Friend WithEvents btnTour As Button
    Friend WithEvents btnTourSimbrief As Button
    Friend WithEvents btnEvento As Button
    Friend WithEvents btnEventoSimbrief As Button
End Class
