<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTexte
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTexte))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboTaille = New System.Windows.Forms.ComboBox()
        Me.TBN = New System.Windows.Forms.TextBox()
        Me.CBIncAuto = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnAnnuler = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Taille en Millimètres :"
        '
        'ComboTaille
        '
        Me.ComboTaille.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.ComboTaille.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaille.FormattingEnabled = True
        Me.ComboTaille.Items.AddRange(New Object() {"0.75", "1", "1.5 <-", "2", "3", "4", "5", "6", "7", "8", "10", "12", "14", "16", "18", "20", "25", "30", "35", "40", "45", "50"})
        Me.ComboTaille.Location = New System.Drawing.Point(120, 24)
        Me.ComboTaille.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboTaille.Name = "ComboTaille"
        Me.ComboTaille.Size = New System.Drawing.Size(48, 21)
        Me.ComboTaille.TabIndex = 11
        '
        'TBN
        '
        Me.TBN.BackColor = System.Drawing.SystemColors.Info
        Me.TBN.Location = New System.Drawing.Point(226, 115)
        Me.TBN.Margin = New System.Windows.Forms.Padding(2)
        Me.TBN.Name = "TBN"
        Me.TBN.Size = New System.Drawing.Size(60, 20)
        Me.TBN.TabIndex = 16
        Me.TBN.Text = "1"
        Me.TBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBIncAuto
        '
        Me.CBIncAuto.AutoSize = True
        Me.CBIncAuto.Location = New System.Drawing.Point(10, 115)
        Me.CBIncAuto.Margin = New System.Windows.Forms.Padding(2)
        Me.CBIncAuto.Name = "CBIncAuto"
        Me.CBIncAuto.Size = New System.Drawing.Size(216, 17)
        Me.CBIncAuto.TabIndex = 15
        Me.CBIncAuto.Text = "Incrémentation automatique à partir de : "
        Me.CBIncAuto.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 60)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Texte à afficher (*):"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Info
        Me.TextBox1.Location = New System.Drawing.Point(9, 78)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(279, 20)
        Me.TextBox1.TabIndex = 13
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(45, 162)
        Me.BtnOK.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(78, 23)
        Me.BtnOK.TabIndex = 17
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'BtnAnnuler
        '
        Me.BtnAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnAnnuler.Location = New System.Drawing.Point(166, 162)
        Me.BtnAnnuler.Margin = New System.Windows.Forms.Padding(2)
        Me.BtnAnnuler.Name = "BtnAnnuler"
        Me.BtnAnnuler.Size = New System.Drawing.Size(78, 24)
        Me.BtnAnnuler.TabIndex = 18
        Me.BtnAnnuler.Text = "Annuler"
        Me.BtnAnnuler.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 201)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "(*) Caractère "" interdit"
        '
        'FrmTexte
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnAnnuler
        Me.ClientSize = New System.Drawing.Size(296, 228)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BtnAnnuler)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.TBN)
        Me.Controls.Add(Me.CBIncAuto)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboTaille)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmTexte"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edition texte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboTaille As System.Windows.Forms.ComboBox
    Friend WithEvents TBN As System.Windows.Forms.TextBox
    Friend WithEvents CBIncAuto As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnAnnuler As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
