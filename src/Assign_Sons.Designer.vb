<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assign_Sons
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Assign_Sons))
        Me.Btn_Save = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Num_Btn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom_Btn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color_Btn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Sons_Btn = New System.Windows.Forms.DataGridViewLinkColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Btn_Save
        '
        Me.Btn_Save.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Btn_Save.Location = New System.Drawing.Point(221, 333)
        Me.Btn_Save.Name = "Btn_Save"
        Me.Btn_Save.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Save.TabIndex = 3
        Me.Btn_Save.Text = "Enregistrer"
        Me.Btn_Save.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Num_Btn, Me.Nom_Btn, Me.Color_Btn, Me.Sons_Btn})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(493, 315)
        Me.DataGridView1.TabIndex = 2
        '
        'Num_Btn
        '
        Me.Num_Btn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Num_Btn.DefaultCellStyle = DataGridViewCellStyle1
        Me.Num_Btn.HeaderText = "Boutons"
        Me.Num_Btn.Name = "Num_Btn"
        Me.Num_Btn.ReadOnly = True
        Me.Num_Btn.Width = 71
        '
        'Nom_Btn
        '
        Me.Nom_Btn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Nom_Btn.HeaderText = "Nom"
        Me.Nom_Btn.Name = "Nom_Btn"
        Me.Nom_Btn.Width = 54
        '
        'Color_Btn
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Color_Btn.DefaultCellStyle = DataGridViewCellStyle2
        Me.Color_Btn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.Color_Btn.HeaderText = "Couleur"
        Me.Color_Btn.Items.AddRange(New Object() {"Défaut", "Bleu", "Jaune", "Orange", "Rouge", "Rose", "Vert"})
        Me.Color_Btn.Name = "Color_Btn"
        Me.Color_Btn.Width = 65
        '
        'Sons_Btn
        '
        Me.Sons_Btn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Sons_Btn.HeaderText = "Chemin"
        Me.Sons_Btn.Name = "Sons_Btn"
        Me.Sons_Btn.ReadOnly = True
        Me.Sons_Btn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Assign_Sons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 368)
        Me.Controls.Add(Me.Btn_Save)
        Me.Controls.Add(Me.DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Assign_Sons"
        Me.Text = "Assigner des sons"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Btn_Save As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Num_Btn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nom_Btn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Color_Btn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Sons_Btn As System.Windows.Forms.DataGridViewLinkColumn
End Class
