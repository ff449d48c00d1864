<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Tecnico
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Colonna1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colonna2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Colonna1, Me.Colonna2})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(400, 200)
        Me.DataGridView1.TabIndex = 0
        '
        'Colonna1
        '
        Me.Colonna1.HeaderText = "Dato"
        Me.Colonna1.Name = "Colonna1"
        Me.Colonna1.ReadOnly = True
        Me.Colonna1.Width = 150
        '
        'Colonna2
        '
        Me.Colonna2.HeaderText = "Valore"
        Me.Colonna2.Name = "Colonna2"
        Me.Colonna2.Width = 230
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 222)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(190, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Salva in Pregeo"
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(222, 222)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(190, 28)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Chiudi"
        '
        'Tecnico
        '
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(424, 262)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Tecnico"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configura Tecnico in Pregeo"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Colonna1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Colonna2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
