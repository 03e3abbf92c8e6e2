<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LbChemin = New System.Windows.Forms.Label()
        Me.PgBar = New System.Windows.Forms.ProgressBar()
        Me.CkLauncher = New System.Windows.Forms.CheckBox()
        Me.BtnDLDIK = New System.Windows.Forms.Button()
        Me.LbProgression = New System.Windows.Forms.Label()
        Me.LbTempsRestant = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 24)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(175, 171)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(200, 28)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(607, 136)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'LbChemin
        '
        Me.LbChemin.AutoSize = True
        Me.LbChemin.Location = New System.Drawing.Point(12, 207)
        Me.LbChemin.Name = "LbChemin"
        Me.LbChemin.Size = New System.Drawing.Size(51, 17)
        Me.LbChemin.TabIndex = 3
        Me.LbChemin.Text = "Chemin"
        Me.LbChemin.Visible = False
        '
        'PgBar
        '
        Me.PgBar.Location = New System.Drawing.Point(-5, 251)
        Me.PgBar.Name = "PgBar"
        Me.PgBar.Size = New System.Drawing.Size(835, 11)
        Me.PgBar.TabIndex = 4
        '
        'CkLauncher
        '
        Me.CkLauncher.AutoSize = True
        Me.CkLauncher.Checked = True
        Me.CkLauncher.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CkLauncher.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CkLauncher.Location = New System.Drawing.Point(417, 189)
        Me.CkLauncher.Name = "CkLauncher"
        Me.CkLauncher.Size = New System.Drawing.Size(241, 21)
        Me.CkLauncher.TabIndex = 1
        Me.CkLauncher.Text = "Ouvrir dossier après téléchargement"
        Me.CkLauncher.UseVisualStyleBackColor = True
        '
        'BtnDLDIK
        '
        Me.BtnDLDIK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnDLDIK.FlatAppearance.BorderSize = 0
        Me.BtnDLDIK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDLDIK.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnDLDIK.ForeColor = System.Drawing.Color.White
        Me.BtnDLDIK.Location = New System.Drawing.Point(664, 181)
        Me.BtnDLDIK.Name = "BtnDLDIK"
        Me.BtnDLDIK.Size = New System.Drawing.Size(140, 38)
        Me.BtnDLDIK.TabIndex = 6
        Me.BtnDLDIK.Text = "Télécharger"
        Me.BtnDLDIK.UseVisualStyleBackColor = False
        '
        'LbProgression
        '
        Me.LbProgression.ForeColor = System.Drawing.Color.Gray
        Me.LbProgression.Location = New System.Drawing.Point(440, 232)
        Me.LbProgression.Name = "LbProgression"
        Me.LbProgression.Size = New System.Drawing.Size(374, 18)
        Me.LbProgression.TabIndex = 60
        Me.LbProgression.Tag = " / "
        Me.LbProgression.Text = "Progression"
        Me.LbProgression.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTempsRestant
        '
        Me.LbTempsRestant.AutoSize = True
        Me.LbTempsRestant.ForeColor = System.Drawing.Color.Gray
        Me.LbTempsRestant.Location = New System.Drawing.Point(3, 232)
        Me.LbTempsRestant.Name = "LbTempsRestant"
        Me.LbTempsRestant.Size = New System.Drawing.Size(151, 17)
        Me.LbTempsRestant.TabIndex = 61
        Me.LbTempsRestant.Tag = "Temps restant - "
        Me.LbTempsRestant.Text = "Temps restant - 00:00:00"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(42, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(816, 258)
        Me.Controls.Add(Me.LbTempsRestant)
        Me.Controls.Add(Me.LbProgression)
        Me.Controls.Add(Me.BtnDLDIK)
        Me.Controls.Add(Me.CkLauncher)
        Me.Controls.Add(Me.PgBar)
        Me.Controls.Add(Me.LbChemin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Télécharger DIK (Deployment Ium Kit) - kitportal.example"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents LbChemin As Label
    Friend WithEvents PgBar As ProgressBar
    Friend WithEvents CkLauncher As CheckBox
    Friend WithEvents BtnDLDIK As Button
    Friend WithEvents LbProgression As Label
    Friend WithEvents LbTempsRestant As Label
End Class
