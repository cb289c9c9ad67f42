<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Evento
    Inherits Libre

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        LabelEvento = New Label()
        ComboBoxEvento = New ComboBox()
        SuspendLayout()
        ' 
        ' LabelEvento
        ' 
        LabelEvento.AutoSize = True
        LabelEvento.Location = New Point(199, 80)
        LabelEvento.Name = "LabelEvento"
        LabelEvento.Size = New Size(43, 15)
        LabelEvento.TabIndex = 40
        LabelEvento.Text = "Evento"
        ' 
        ' ComboBoxEvento
        ' 
        ComboBoxEvento.BackColor = Color.Navy
        ComboBoxEvento.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxEvento.FlatStyle = FlatStyle.Flat
        ComboBoxEvento.ForeColor = Color.Gainsboro
        ComboBoxEvento.Location = New Point(276, 77)
        ComboBoxEvento.Name = "ComboBoxEvento"
        ComboBoxEvento.Size = New Size(343, 23)
        ComboBoxEvento.TabIndex = 41
        ' 
        ' Evento
        ' 
        Controls.Add(LabelEvento)
        Controls.Add(ComboBoxEvento)
        Name = "Evento"
        Text = "Evento"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents LabelEvento As Label
    Friend WithEvents ComboBoxEvento As ComboBox
End Class
