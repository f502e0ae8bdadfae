<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImpression
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpression))
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.BTNAnnuler = New System.Windows.Forms.Button()
        Me.BTNImprimer = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBNoir = New System.Windows.Forms.RadioButton()
        Me.RBCouleur = New System.Windows.Forms.RadioButton()
        Me.CBComposant = New System.Windows.Forms.CheckBox()
        Me.CBSoudure = New System.Windows.Forms.CheckBox()
        Me.CBSerig = New System.Windows.Forms.CheckBox()
        Me.CBPercage = New System.Windows.Forms.CheckBox()
        Me.CBCroix = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(9, 35)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(218, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'PrintDocument1
        '
        '
        'BTNAnnuler
        '
        Me.BTNAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTNAnnuler.Location = New System.Drawing.Point(126, 290)
        Me.BTNAnnuler.Margin = New System.Windows.Forms.Padding(2)
        Me.BTNAnnuler.Name = "BTNAnnuler"
        Me.BTNAnnuler.Size = New System.Drawing.Size(82, 22)
        Me.BTNAnnuler.TabIndex = 2
        Me.BTNAnnuler.Text = "Annuler"
        Me.BTNAnnuler.UseVisualStyleBackColor = True
        '
        'BTNImprimer
        '
        Me.BTNImprimer.Location = New System.Drawing.Point(25, 290)
        Me.BTNImprimer.Margin = New System.Windows.Forms.Padding(2)
        Me.BTNImprimer.Name = "BTNImprimer"
        Me.BTNImprimer.Size = New System.Drawing.Size(82, 22)
        Me.BTNImprimer.TabIndex = 3
        Me.BTNImprimer.Text = "Imprimer"
        Me.BTNImprimer.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Impression avec :"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBNoir)
        Me.GroupBox1.Controls.Add(Me.RBCouleur)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 80)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 65)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Impression"
        '
        'RBNoir
        '
        Me.RBNoir.AutoSize = True
        Me.RBNoir.Location = New System.Drawing.Point(31, 42)
        Me.RBNoir.Name = "RBNoir"
        Me.RBNoir.Size = New System.Drawing.Size(122, 17)
        Me.RBNoir.TabIndex = 1
        Me.RBNoir.Text = "En noir (pour typons)"
        Me.RBNoir.UseVisualStyleBackColor = True
        '
        'RBCouleur
        '
        Me.RBCouleur.AutoSize = True
        Me.RBCouleur.Checked = True
        Me.RBCouleur.Location = New System.Drawing.Point(31, 19)
        Me.RBCouleur.Name = "RBCouleur"
        Me.RBCouleur.Size = New System.Drawing.Size(147, 17)
        Me.RBCouleur.TabIndex = 0
        Me.RBCouleur.TabStop = True
        Me.RBCouleur.Text = "En couleur (pour contrôle)"
        Me.RBCouleur.UseVisualStyleBackColor = True
        '
        'CBComposant
        '
        Me.CBComposant.AutoSize = True
        Me.CBComposant.Checked = True
        Me.CBComposant.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBComposant.Location = New System.Drawing.Point(40, 162)
        Me.CBComposant.Name = "CBComposant"
        Me.CBComposant.Size = New System.Drawing.Size(108, 17)
        Me.CBComposant.TabIndex = 6
        Me.CBComposant.Text = "Côté composants"
        Me.CBComposant.UseVisualStyleBackColor = True
        '
        'CBSoudure
        '
        Me.CBSoudure.AutoSize = True
        Me.CBSoudure.Checked = True
        Me.CBSoudure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBSoudure.Location = New System.Drawing.Point(40, 185)
        Me.CBSoudure.Name = "CBSoudure"
        Me.CBSoudure.Size = New System.Drawing.Size(94, 17)
        Me.CBSoudure.TabIndex = 7
        Me.CBSoudure.Text = "Côté soudures"
        Me.CBSoudure.UseVisualStyleBackColor = True
        '
        'CBSerig
        '
        Me.CBSerig.AutoSize = True
        Me.CBSerig.Checked = True
        Me.CBSerig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBSerig.Location = New System.Drawing.Point(40, 208)
        Me.CBSerig.Name = "CBSerig"
        Me.CBSerig.Size = New System.Drawing.Size(79, 17)
        Me.CBSerig.TabIndex = 8
        Me.CBSerig.Text = "Sérigraphie"
        Me.CBSerig.UseVisualStyleBackColor = True
        '
        'CBPercage
        '
        Me.CBPercage.AutoSize = True
        Me.CBPercage.Checked = True
        Me.CBPercage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBPercage.Location = New System.Drawing.Point(40, 231)
        Me.CBPercage.Name = "CBPercage"
        Me.CBPercage.Size = New System.Drawing.Size(104, 17)
        Me.CBPercage.TabIndex = 9
        Me.CBPercage.Text = "Plan de perçage"
        Me.CBPercage.UseVisualStyleBackColor = True
        '
        'CBCroix
        '
        Me.CBCroix.AutoSize = True
        Me.CBCroix.Checked = True
        Me.CBCroix.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBCroix.Location = New System.Drawing.Point(40, 254)
        Me.CBCroix.Name = "CBCroix"
        Me.CBCroix.Size = New System.Drawing.Size(155, 17)
        Me.CBCroix.TabIndex = 10
        Me.CBCroix.Text = "Croix de centrage des trous"
        Me.CBCroix.UseVisualStyleBackColor = True
        '
        'FrmImpression
        '
        Me.AcceptButton = Me.BTNImprimer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTNAnnuler
        Me.ClientSize = New System.Drawing.Size(232, 323)
        Me.Controls.Add(Me.CBCroix)
        Me.Controls.Add(Me.CBPercage)
        Me.Controls.Add(Me.CBSerig)
        Me.Controls.Add(Me.CBSoudure)
        Me.Controls.Add(Me.CBComposant)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BTNImprimer)
        Me.Controls.Add(Me.BTNAnnuler)
        Me.Controls.Add(Me.ComboBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImpression"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impression"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents BTNAnnuler As System.Windows.Forms.Button
    Friend WithEvents BTNImprimer As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RBNoir As System.Windows.Forms.RadioButton
    Friend WithEvents RBCouleur As System.Windows.Forms.RadioButton
    Friend WithEvents CBComposant As System.Windows.Forms.CheckBox
    Friend WithEvents CBSoudure As System.Windows.Forms.CheckBox
    Friend WithEvents CBSerig As System.Windows.Forms.CheckBox
    Friend WithEvents CBPercage As System.Windows.Forms.CheckBox
    Friend WithEvents CBCroix As System.Windows.Forms.CheckBox
End Class
