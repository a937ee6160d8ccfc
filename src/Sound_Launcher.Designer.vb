<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sound_Launcher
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sound_Launcher))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem_Options = New System.Windows.Forms.ToolStripMenuItem
        Me.AssignerSonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NombreDeBoutonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AffichagehorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Hor_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Hor_20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Hor_30 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Hor_40 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Hor_50 = New System.Windows.Forms.ToolStripMenuItem
        Me.AffichageverticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Ver_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Ver_20 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Ver_30 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Ver_40 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem_Ver_50 = New System.Windows.Forms.ToolStripMenuItem
        Me.ModeDeLectureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ALancienneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NouvelleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FullVersionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InfosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Options, Me.InfosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(612, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem_Options
        '
        Me.ToolStripMenuItem_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AssignerSonsToolStripMenuItem, Me.NombreDeBoutonsToolStripMenuItem, Me.ModeDeLectureToolStripMenuItem, Me.FullVersionToolStripMenuItem})
        Me.ToolStripMenuItem_Options.Name = "ToolStripMenuItem_Options"
        Me.ToolStripMenuItem_Options.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem_Options.Text = "&Options"
        '
        'AssignerSonsToolStripMenuItem
        '
        Me.AssignerSonsToolStripMenuItem.Name = "AssignerSonsToolStripMenuItem"
        Me.AssignerSonsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AssignerSonsToolStripMenuItem.Text = "&Assigner sons"
        '
        'NombreDeBoutonsToolStripMenuItem
        '
        Me.NombreDeBoutonsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AffichagehorizontalToolStripMenuItem, Me.AffichageverticalToolStripMenuItem})
        Me.NombreDeBoutonsToolStripMenuItem.Name = "NombreDeBoutonsToolStripMenuItem"
        Me.NombreDeBoutonsToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.NombreDeBoutonsToolStripMenuItem.Text = "&Nombre de boutons"
        '
        'AffichagehorizontalToolStripMenuItem
        '
        Me.AffichagehorizontalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Hor_10, Me.ToolStripMenuItem_Hor_20, Me.ToolStripMenuItem_Hor_30, Me.ToolStripMenuItem_Hor_40, Me.ToolStripMenuItem_Hor_50})
        Me.AffichagehorizontalToolStripMenuItem.Name = "AffichagehorizontalToolStripMenuItem"
        Me.AffichagehorizontalToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AffichagehorizontalToolStripMenuItem.Text = "&10 boutons / ligne"
        '
        'ToolStripMenuItem_Hor_10
        '
        Me.ToolStripMenuItem_Hor_10.Name = "ToolStripMenuItem_Hor_10"
        Me.ToolStripMenuItem_Hor_10.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Hor_10.Text = "10"
        '
        'ToolStripMenuItem_Hor_20
        '
        Me.ToolStripMenuItem_Hor_20.Enabled = False
        Me.ToolStripMenuItem_Hor_20.Name = "ToolStripMenuItem_Hor_20"
        Me.ToolStripMenuItem_Hor_20.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Hor_20.Text = "20"
        '
        'ToolStripMenuItem_Hor_30
        '
        Me.ToolStripMenuItem_Hor_30.Enabled = False
        Me.ToolStripMenuItem_Hor_30.Name = "ToolStripMenuItem_Hor_30"
        Me.ToolStripMenuItem_Hor_30.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Hor_30.Text = "30"
        '
        'ToolStripMenuItem_Hor_40
        '
        Me.ToolStripMenuItem_Hor_40.Enabled = False
        Me.ToolStripMenuItem_Hor_40.Name = "ToolStripMenuItem_Hor_40"
        Me.ToolStripMenuItem_Hor_40.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Hor_40.Text = "40"
        '
        'ToolStripMenuItem_Hor_50
        '
        Me.ToolStripMenuItem_Hor_50.Enabled = False
        Me.ToolStripMenuItem_Hor_50.Name = "ToolStripMenuItem_Hor_50"
        Me.ToolStripMenuItem_Hor_50.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Hor_50.Text = "50"
        '
        'AffichageverticalToolStripMenuItem
        '
        Me.AffichageverticalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Ver_10, Me.ToolStripMenuItem_Ver_20, Me.ToolStripMenuItem_Ver_30, Me.ToolStripMenuItem_Ver_40, Me.ToolStripMenuItem_Ver_50})
        Me.AffichageverticalToolStripMenuItem.Name = "AffichageverticalToolStripMenuItem"
        Me.AffichageverticalToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.AffichageverticalToolStripMenuItem.Text = "&5 boutons / ligne"
        '
        'ToolStripMenuItem_Ver_10
        '
        Me.ToolStripMenuItem_Ver_10.Name = "ToolStripMenuItem_Ver_10"
        Me.ToolStripMenuItem_Ver_10.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Ver_10.Text = "10"
        '
        'ToolStripMenuItem_Ver_20
        '
        Me.ToolStripMenuItem_Ver_20.Enabled = False
        Me.ToolStripMenuItem_Ver_20.Name = "ToolStripMenuItem_Ver_20"
        Me.ToolStripMenuItem_Ver_20.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Ver_20.Text = "20"
        '
        'ToolStripMenuItem_Ver_30
        '
        Me.ToolStripMenuItem_Ver_30.Enabled = False
        Me.ToolStripMenuItem_Ver_30.Name = "ToolStripMenuItem_Ver_30"
        Me.ToolStripMenuItem_Ver_30.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Ver_30.Text = "30"
        '
        'ToolStripMenuItem_Ver_40
        '
        Me.ToolStripMenuItem_Ver_40.Enabled = False
        Me.ToolStripMenuItem_Ver_40.Name = "ToolStripMenuItem_Ver_40"
        Me.ToolStripMenuItem_Ver_40.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Ver_40.Text = "40"
        '
        'ToolStripMenuItem_Ver_50
        '
        Me.ToolStripMenuItem_Ver_50.Enabled = False
        Me.ToolStripMenuItem_Ver_50.Name = "ToolStripMenuItem_Ver_50"
        Me.ToolStripMenuItem_Ver_50.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripMenuItem_Ver_50.Text = "50"
        '
        'ModeDeLectureToolStripMenuItem
        '
        Me.ModeDeLectureToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ALancienneToolStripMenuItem, Me.NouvelleToolStripMenuItem})
        Me.ModeDeLectureToolStripMenuItem.Name = "ModeDeLectureToolStripMenuItem"
        Me.ModeDeLectureToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ModeDeLectureToolStripMenuItem.Text = "&Mode de lecture"
        Me.ModeDeLectureToolStripMenuItem.ToolTipText = "Pour choisir comment Sound Launcher ouvre les fichiers."
        Me.ModeDeLectureToolStripMenuItem.Visible = False
        '
        'ALancienneToolStripMenuItem
        '
        Me.ALancienneToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ALancienneToolStripMenuItem.Name = "ALancienneToolStripMenuItem"
        Me.ALancienneToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ALancienneToolStripMenuItem.Text = "&A l'ancienne"
        Me.ALancienneToolStripMenuItem.ToolTipText = "Lance le fichier avec le programme par défaut."
        '
        'NouvelleToolStripMenuItem
        '
        Me.NouvelleToolStripMenuItem.Name = "NouvelleToolStripMenuItem"
        Me.NouvelleToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.NouvelleToolStripMenuItem.Text = "&Nouvelle"
        Me.NouvelleToolStripMenuItem.ToolTipText = "Lance le fichier audio/video avec VLC et les autres fichiers avec le programme p" & _
            "ar défaut."
        '
        'FullVersionToolStripMenuItem
        '
        Me.FullVersionToolStripMenuItem.Name = "FullVersionToolStripMenuItem"
        Me.FullVersionToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.FullVersionToolStripMenuItem.Text = "&Passer à la version complète"
        Me.FullVersionToolStripMenuItem.ToolTipText = "Permet d'avoir accès aux 50 boutons."
        Me.FullVersionToolStripMenuItem.Visible = False
        '
        'InfosToolStripMenuItem
        '
        Me.InfosToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.InfosToolStripMenuItem.Name = "InfosToolStripMenuItem"
        Me.InfosToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.InfosToolStripMenuItem.Text = "&Infos"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 27)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(612, 287)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'Sound_Launcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 334)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Sound_Launcher"
        Me.Text = "Sound Launcher - Lite"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AssignerSonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NombreDeBoutonsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffichagehorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hor_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hor_20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hor_30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hor_40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hor_50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffichageverticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Ver_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Ver_20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Ver_30 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Ver_40 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Ver_50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModeDeLectureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ALancienneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouvelleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
