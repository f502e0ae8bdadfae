<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvrirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerSousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerCommeEmpreinteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FichiersGerberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FichierDePercageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnulerSupprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.RotationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiroirHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiroirVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangementDeCoucheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditerTexteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectionSuccessiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffichageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomPlusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoomMoinsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GrilleVisibleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResterSurGrilleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasDeGrilleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuCoucheComposant = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCoucheSoudure = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuCoucheSerig = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoucheCouranteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoucheComposantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoucheSoudureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoucheSerigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PisteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastilleRondeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastilleCarreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastilleOvaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PastilleRectangulaireToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrouToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CercleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TexteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelOutils = New System.Windows.Forms.Panel()
        Me.LabelPiste = New System.Windows.Forms.Label()
        Me.ComboPiste = New System.Windows.Forms.ComboBox()
        Me.LabelPastille = New System.Windows.Forms.Label()
        Me.ComboPastille = New System.Windows.Forms.ComboBox()
        Me.LabelTrou = New System.Windows.Forms.Label()
        Me.ComboTrou = New System.Windows.Forms.ComboBox()
        Me.LabelEmpreinte = New System.Windows.Forms.Label()
        Me.ComboDossier = New System.Windows.Forms.ComboBox()
        Me.ComboEmp = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopierToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupprimerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RotationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiroirHorizontalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiroirVerticalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangementDeCoucheToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditerTexteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformationToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.PanelOutils.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.EditionToolStripMenuItem, Me.AffichageToolStripMenuItem, Me.CoucheCouranteToolStripMenuItem, Me.OutilsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1060, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouveauToolStripMenuItem, Me.OuvrirToolStripMenuItem, Me.EnregistrerToolStripMenuItem, Me.EnregistrerSousToolStripMenuItem, Me.EnregistrerCommeEmpreinteToolStripMenuItem, Me.ToolStripSeparator1, Me.FichiersGerberToolStripMenuItem, Me.FichierDePercageToolStripMenuItem, Me.ToolStripSeparator2, Me.ImprimerToolStripMenuItem, Me.ToolStripSeparator3, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FichierToolStripMenuItem.Text = "&Fichier"
        '
        'NouveauToolStripMenuItem
        '
        Me.NouveauToolStripMenuItem.Name = "NouveauToolStripMenuItem"
        Me.NouveauToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NouveauToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.NouveauToolStripMenuItem.Text = "&Nouveau"
        '
        'OuvrirToolStripMenuItem
        '
        Me.OuvrirToolStripMenuItem.Name = "OuvrirToolStripMenuItem"
        Me.OuvrirToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OuvrirToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.OuvrirToolStripMenuItem.Text = "&Ouvrir..."
        '
        'EnregistrerToolStripMenuItem
        '
        Me.EnregistrerToolStripMenuItem.Name = "EnregistrerToolStripMenuItem"
        Me.EnregistrerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.EnregistrerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EnregistrerToolStripMenuItem.Text = "&Enregistrer"
        '
        'EnregistrerSousToolStripMenuItem
        '
        Me.EnregistrerSousToolStripMenuItem.Name = "EnregistrerSousToolStripMenuItem"
        Me.EnregistrerSousToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EnregistrerSousToolStripMenuItem.Text = "Enregistrer &sous..."
        '
        'EnregistrerCommeEmpreinteToolStripMenuItem
        '
        Me.EnregistrerCommeEmpreinteToolStripMenuItem.Name = "EnregistrerCommeEmpreinteToolStripMenuItem"
        Me.EnregistrerCommeEmpreinteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EnregistrerCommeEmpreinteToolStripMenuItem.Text = "Enregistrer comme &empreinte..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'FichiersGerberToolStripMenuItem
        '
        Me.FichiersGerberToolStripMenuItem.Name = "FichiersGerberToolStripMenuItem"
        Me.FichiersGerberToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.FichiersGerberToolStripMenuItem.Text = "Fichiers &Gerber"
        '
        'FichierDePercageToolStripMenuItem
        '
        Me.FichierDePercageToolStripMenuItem.Name = "FichierDePercageToolStripMenuItem"
        Me.FichierDePercageToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.FichierDePercageToolStripMenuItem.Text = "Fichier de &perçage"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'ImprimerToolStripMenuItem
        '
        Me.ImprimerToolStripMenuItem.Name = "ImprimerToolStripMenuItem"
        Me.ImprimerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ImprimerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ImprimerToolStripMenuItem.Text = "&Imprimer..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.QuitterToolStripMenuItem.Text = "&Quitter"
        '
        'EditionToolStripMenuItem
        '
        Me.EditionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnnulerSupprimerToolStripMenuItem, Me.ToolStripSeparator4, Me.CopierToolStripMenuItem, Me.CollerToolStripMenuItem, Me.SupprimerToolStripMenuItem, Me.ToolStripSeparator5, Me.RotationToolStripMenuItem, Me.MiroirHorizontalToolStripMenuItem, Me.MiroirVerticalToolStripMenuItem, Me.ChangementDeCoucheToolStripMenuItem, Me.EditerTexteToolStripMenuItem, Me.InformationToolStripMenuItem, Me.ToolStripSeparator6, Me.SelectionSuccessiveToolStripMenuItem})
        Me.EditionToolStripMenuItem.Name = "EditionToolStripMenuItem"
        Me.EditionToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.EditionToolStripMenuItem.Text = "&Edition"
        '
        'AnnulerSupprimerToolStripMenuItem
        '
        Me.AnnulerSupprimerToolStripMenuItem.Enabled = False
        Me.AnnulerSupprimerToolStripMenuItem.Name = "AnnulerSupprimerToolStripMenuItem"
        Me.AnnulerSupprimerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.AnnulerSupprimerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AnnulerSupprimerToolStripMenuItem.Text = "&Annuler supprimer"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(237, 6)
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.Enabled = False
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CopierToolStripMenuItem.Text = "&Copier"
        '
        'CollerToolStripMenuItem
        '
        Me.CollerToolStripMenuItem.Enabled = False
        Me.CollerToolStripMenuItem.Name = "CollerToolStripMenuItem"
        Me.CollerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CollerToolStripMenuItem.Text = "C&oller"
        '
        'SupprimerToolStripMenuItem
        '
        Me.SupprimerToolStripMenuItem.Enabled = False
        Me.SupprimerToolStripMenuItem.Name = "SupprimerToolStripMenuItem"
        Me.SupprimerToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.SupprimerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SupprimerToolStripMenuItem.Text = "&Supprimer"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(237, 6)
        '
        'RotationToolStripMenuItem
        '
        Me.RotationToolStripMenuItem.Enabled = False
        Me.RotationToolStripMenuItem.Name = "RotationToolStripMenuItem"
        Me.RotationToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RotationToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.RotationToolStripMenuItem.Text = "&Rotation"
        '
        'MiroirHorizontalToolStripMenuItem
        '
        Me.MiroirHorizontalToolStripMenuItem.Enabled = False
        Me.MiroirHorizontalToolStripMenuItem.Name = "MiroirHorizontalToolStripMenuItem"
        Me.MiroirHorizontalToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.MiroirHorizontalToolStripMenuItem.Text = "Miroir &horizontal"
        '
        'MiroirVerticalToolStripMenuItem
        '
        Me.MiroirVerticalToolStripMenuItem.Enabled = False
        Me.MiroirVerticalToolStripMenuItem.Name = "MiroirVerticalToolStripMenuItem"
        Me.MiroirVerticalToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.MiroirVerticalToolStripMenuItem.Text = "Miroir &vertical"
        '
        'ChangementDeCoucheToolStripMenuItem
        '
        Me.ChangementDeCoucheToolStripMenuItem.Enabled = False
        Me.ChangementDeCoucheToolStripMenuItem.Name = "ChangementDeCoucheToolStripMenuItem"
        Me.ChangementDeCoucheToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ChangementDeCoucheToolStripMenuItem.Text = "Changement de &couche"
        '
        'EditerTexteToolStripMenuItem
        '
        Me.EditerTexteToolStripMenuItem.Enabled = False
        Me.EditerTexteToolStripMenuItem.Name = "EditerTexteToolStripMenuItem"
        Me.EditerTexteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EditerTexteToolStripMenuItem.Text = "&Editer texte..."
        '
        'InformationToolStripMenuItem
        '
        Me.InformationToolStripMenuItem.Enabled = False
        Me.InformationToolStripMenuItem.Name = "InformationToolStripMenuItem"
        Me.InformationToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.InformationToolStripMenuItem.Text = "&Information"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(237, 6)
        '
        'SelectionSuccessiveToolStripMenuItem
        '
        Me.SelectionSuccessiveToolStripMenuItem.Name = "SelectionSuccessiveToolStripMenuItem"
        Me.SelectionSuccessiveToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.SelectionSuccessiveToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SelectionSuccessiveToolStripMenuItem.Text = "Sélection &successive"
        '
        'AffichageToolStripMenuItem
        '
        Me.AffichageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoomPlusToolStripMenuItem, Me.ZoomMoinsToolStripMenuItem, Me.ToolStripSeparator7, Me.GrilleVisibleToolStripMenuItem, Me.ResterSurGrilleToolStripMenuItem, Me.PasDeGrilleToolStripMenuItem, Me.ToolStripSeparator8, Me.MenuCoucheComposant, Me.MenuCoucheSoudure, Me.MenuCoucheSerig})
        Me.AffichageToolStripMenuItem.Name = "AffichageToolStripMenuItem"
        Me.AffichageToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.AffichageToolStripMenuItem.Text = "&Affichage"
        '
        'ZoomPlusToolStripMenuItem
        '
        Me.ZoomPlusToolStripMenuItem.Name = "ZoomPlusToolStripMenuItem"
        Me.ZoomPlusToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ZoomPlusToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ZoomPlusToolStripMenuItem.Text = "Zoom &+"
        '
        'ZoomMoinsToolStripMenuItem
        '
        Me.ZoomMoinsToolStripMenuItem.Name = "ZoomMoinsToolStripMenuItem"
        Me.ZoomMoinsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.ZoomMoinsToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ZoomMoinsToolStripMenuItem.Text = "Zoom &-"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(237, 6)
        '
        'GrilleVisibleToolStripMenuItem
        '
        Me.GrilleVisibleToolStripMenuItem.CheckOnClick = True
        Me.GrilleVisibleToolStripMenuItem.Checked = True
        Me.GrilleVisibleToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GrilleVisibleToolStripMenuItem.Name = "GrilleVisibleToolStripMenuItem"
        Me.GrilleVisibleToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.GrilleVisibleToolStripMenuItem.Text = "&Grille visible"
        '
        'ResterSurGrilleToolStripMenuItem
        '
        Me.ResterSurGrilleToolStripMenuItem.CheckOnClick = True
        Me.ResterSurGrilleToolStripMenuItem.Name = "ResterSurGrilleToolStripMenuItem"
        Me.ResterSurGrilleToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.ResterSurGrilleToolStripMenuItem.Text = "&Rester sur la grille"
        '
        'PasDeGrilleToolStripMenuItem
        '
        Me.PasDeGrilleToolStripMenuItem.Name = "PasDeGrilleToolStripMenuItem"
        Me.PasDeGrilleToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PasDeGrilleToolStripMenuItem.Text = "&Pas de la grille..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(237, 6)
        '
        'MenuCoucheComposant
        '
        Me.MenuCoucheComposant.CheckOnClick = True
        Me.MenuCoucheComposant.Checked = True
        Me.MenuCoucheComposant.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuCoucheComposant.Name = "MenuCoucheComposant"
        Me.MenuCoucheComposant.Size = New System.Drawing.Size(240, 22)
        Me.MenuCoucheComposant.Text = "Couche &composants"
        '
        'MenuCoucheSoudure
        '
        Me.MenuCoucheSoudure.CheckOnClick = True
        Me.MenuCoucheSoudure.Checked = True
        Me.MenuCoucheSoudure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuCoucheSoudure.Name = "MenuCoucheSoudure"
        Me.MenuCoucheSoudure.Size = New System.Drawing.Size(240, 22)
        Me.MenuCoucheSoudure.Text = "Couche &soudures"
        '
        'MenuCoucheSerig
        '
        Me.MenuCoucheSerig.CheckOnClick = True
        Me.MenuCoucheSerig.Checked = True
        Me.MenuCoucheSerig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuCoucheSerig.Name = "MenuCoucheSerig"
        Me.MenuCoucheSerig.Size = New System.Drawing.Size(240, 22)
        Me.MenuCoucheSerig.Text = "Couche sé&rigraphie"
        '
        'CoucheCouranteToolStripMenuItem
        '
        Me.CoucheCouranteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CoucheComposantToolStripMenuItem, Me.CoucheSoudureToolStripMenuItem, Me.CoucheSerigToolStripMenuItem})
        Me.CoucheCouranteToolStripMenuItem.Name = "CoucheCouranteToolStripMenuItem"
        Me.CoucheCouranteToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.CoucheCouranteToolStripMenuItem.Text = "&Couche courante"
        '
        'CoucheComposantToolStripMenuItem
        '
        Me.CoucheComposantToolStripMenuItem.Checked = True
        Me.CoucheComposantToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CoucheComposantToolStripMenuItem.Name = "CoucheComposantToolStripMenuItem"
        Me.CoucheComposantToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CoucheComposantToolStripMenuItem.Text = "&Composants"
        '
        'CoucheSoudureToolStripMenuItem
        '
        Me.CoucheSoudureToolStripMenuItem.Name = "CoucheSoudureToolStripMenuItem"
        Me.CoucheSoudureToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CoucheSoudureToolStripMenuItem.Text = "&Soudures"
        '
        'CoucheSerigToolStripMenuItem
        '
        Me.CoucheSerigToolStripMenuItem.Name = "CoucheSerigToolStripMenuItem"
        Me.CoucheSerigToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CoucheSerigToolStripMenuItem.Text = "Sé&rigraphie"
        '
        'OutilsToolStripMenuItem
        '
        Me.OutilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PisteToolStripMenuItem, Me.PastilleRondeToolStripMenuItem, Me.PastilleCarreeToolStripMenuItem, Me.PastilleOvaleToolStripMenuItem, Me.PastilleRectangulaireToolStripMenuItem, Me.TrouToolStripMenuItem, Me.CercleToolStripMenuItem, Me.TexteToolStripMenuItem})
        Me.OutilsToolStripMenuItem.Name = "OutilsToolStripMenuItem"
        Me.OutilsToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.OutilsToolStripMenuItem.Text = "&Outils"
        '
        'PisteToolStripMenuItem
        '
        Me.PisteToolStripMenuItem.Name = "PisteToolStripMenuItem"
        Me.PisteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PisteToolStripMenuItem.Text = "&Piste"
        '
        'PastilleRondeToolStripMenuItem
        '
        Me.PastilleRondeToolStripMenuItem.Name = "PastilleRondeToolStripMenuItem"
        Me.PastilleRondeToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PastilleRondeToolStripMenuItem.Text = "Pastille &ronde"
        '
        'PastilleCarreeToolStripMenuItem
        '
        Me.PastilleCarreeToolStripMenuItem.Name = "PastilleCarreeToolStripMenuItem"
        Me.PastilleCarreeToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PastilleCarreeToolStripMenuItem.Text = "Pastille &carrée"
        '
        'PastilleOvaleToolStripMenuItem
        '
        Me.PastilleOvaleToolStripMenuItem.Name = "PastilleOvaleToolStripMenuItem"
        Me.PastilleOvaleToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PastilleOvaleToolStripMenuItem.Text = "Pastille &ovale"
        '
        'PastilleRectangulaireToolStripMenuItem
        '
        Me.PastilleRectangulaireToolStripMenuItem.Name = "PastilleRectangulaireToolStripMenuItem"
        Me.PastilleRectangulaireToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PastilleRectangulaireToolStripMenuItem.Text = "Pastille r&ectangulaire"
        '
        'TrouToolStripMenuItem
        '
        Me.TrouToolStripMenuItem.Name = "TrouToolStripMenuItem"
        Me.TrouToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.TrouToolStripMenuItem.Text = "&Trou"
        '
        'CercleToolStripMenuItem
        '
        Me.CercleToolStripMenuItem.Name = "CercleToolStripMenuItem"
        Me.CercleToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.CercleToolStripMenuItem.Text = "C&ercle"
        '
        'TexteToolStripMenuItem
        '
        Me.TexteToolStripMenuItem.Name = "TexteToolStripMenuItem"
        Me.TexteToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.TexteToolStripMenuItem.Text = "Te&xte..."
        '
        'PanelOutils
        '
        Me.PanelOutils.Controls.AddRange(New System.Windows.Forms.Control() {Me.LabelPiste, Me.ComboPiste, Me.LabelPastille, Me.ComboPastille, Me.LabelTrou, Me.ComboTrou, Me.LabelEmpreinte, Me.ComboDossier, Me.ComboEmp})
        Me.PanelOutils.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelOutils.Location = New System.Drawing.Point(0, 24)
        Me.PanelOutils.Name = "PanelOutils"
        Me.PanelOutils.Size = New System.Drawing.Size(1060, 30)
        Me.PanelOutils.TabIndex = 1
        '
        'LabelPiste
        '
        Me.LabelPiste.AutoSize = True
        Me.LabelPiste.Location = New System.Drawing.Point(8, 8)
        Me.LabelPiste.Name = "LabelPiste"
        Me.LabelPiste.TabIndex = 0
        Me.LabelPiste.Text = "Piste :"
        '
        'ComboPiste
        '
        Me.ComboPiste.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPiste.FormattingEnabled = True
        Me.ComboPiste.Location = New System.Drawing.Point(52, 4)
        Me.ComboPiste.Name = "ComboPiste"
        Me.ComboPiste.Size = New System.Drawing.Size(60, 21)
        Me.ComboPiste.TabIndex = 1
        '
        'LabelPastille
        '
        Me.LabelPastille.AutoSize = True
        Me.LabelPastille.Location = New System.Drawing.Point(124, 8)
        Me.LabelPastille.Name = "LabelPastille"
        Me.LabelPastille.TabIndex = 2
        Me.LabelPastille.Text = "Pastille Ø :"
        '
        'ComboPastille
        '
        Me.ComboPastille.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPastille.FormattingEnabled = True
        Me.ComboPastille.Location = New System.Drawing.Point(196, 4)
        Me.ComboPastille.Name = "ComboPastille"
        Me.ComboPastille.Size = New System.Drawing.Size(60, 21)
        Me.ComboPastille.TabIndex = 3
        '
        'LabelTrou
        '
        Me.LabelTrou.AutoSize = True
        Me.LabelTrou.Location = New System.Drawing.Point(268, 8)
        Me.LabelTrou.Name = "LabelTrou"
        Me.LabelTrou.TabIndex = 4
        Me.LabelTrou.Text = "Trou Ø :"
        '
        'ComboTrou
        '
        Me.ComboTrou.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTrou.FormattingEnabled = True
        Me.ComboTrou.Location = New System.Drawing.Point(322, 4)
        Me.ComboTrou.Name = "ComboTrou"
        Me.ComboTrou.Size = New System.Drawing.Size(60, 21)
        Me.ComboTrou.TabIndex = 5
        '
        'LabelEmpreinte
        '
        Me.LabelEmpreinte.AutoSize = True
        Me.LabelEmpreinte.Location = New System.Drawing.Point(398, 8)
        Me.LabelEmpreinte.Name = "LabelEmpreinte"
        Me.LabelEmpreinte.TabIndex = 6
        Me.LabelEmpreinte.Text = "Empreintes :"
        '
        'ComboDossier
        '
        Me.ComboDossier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDossier.FormattingEnabled = True
        Me.ComboDossier.Location = New System.Drawing.Point(474, 4)
        Me.ComboDossier.Name = "ComboDossier"
        Me.ComboDossier.Size = New System.Drawing.Size(140, 21)
        Me.ComboDossier.TabIndex = 7
        '
        'ComboEmp
        '
        Me.ComboEmp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEmp.FormattingEnabled = True
        Me.ComboEmp.Location = New System.Drawing.Point(622, 4)
        Me.ComboEmp.Name = "ComboEmp"
        Me.ComboEmp.Size = New System.Drawing.Size(140, 21)
        Me.ComboEmp.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1060, 706)
        Me.Panel1.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1160, 800)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierToolStripMenuItem1, Me.CollerToolStripMenuItem1, Me.SupprimerToolStripMenuItem1, Me.RotationToolStripMenuItem1, Me.MiroirHorizontalToolStripMenuItem1, Me.MiroirVerticalToolStripMenuItem1, Me.ChangementDeCoucheToolStripMenuItem1, Me.EditerTexteToolStripMenuItem1, Me.InformationToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(190, 202)
        '
        'CopierToolStripMenuItem1
        '
        Me.CopierToolStripMenuItem1.Enabled = False
        Me.CopierToolStripMenuItem1.Name = "CopierToolStripMenuItem1"
        Me.CopierToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.CopierToolStripMenuItem1.Text = "Copier"
        '
        'CollerToolStripMenuItem1
        '
        Me.CollerToolStripMenuItem1.Enabled = False
        Me.CollerToolStripMenuItem1.Name = "CollerToolStripMenuItem1"
        Me.CollerToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.CollerToolStripMenuItem1.Text = "Coller"
        '
        'SupprimerToolStripMenuItem1
        '
        Me.SupprimerToolStripMenuItem1.Enabled = False
        Me.SupprimerToolStripMenuItem1.Name = "SupprimerToolStripMenuItem1"
        Me.SupprimerToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.SupprimerToolStripMenuItem1.Text = "Supprimer"
        '
        'RotationToolStripMenuItem1
        '
        Me.RotationToolStripMenuItem1.Enabled = False
        Me.RotationToolStripMenuItem1.Name = "RotationToolStripMenuItem1"
        Me.RotationToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.RotationToolStripMenuItem1.Text = "Rotation"
        '
        'MiroirHorizontalToolStripMenuItem1
        '
        Me.MiroirHorizontalToolStripMenuItem1.Enabled = False
        Me.MiroirHorizontalToolStripMenuItem1.Name = "MiroirHorizontalToolStripMenuItem1"
        Me.MiroirHorizontalToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.MiroirHorizontalToolStripMenuItem1.Text = "Miroir horizontal"
        '
        'MiroirVerticalToolStripMenuItem1
        '
        Me.MiroirVerticalToolStripMenuItem1.Enabled = False
        Me.MiroirVerticalToolStripMenuItem1.Name = "MiroirVerticalToolStripMenuItem1"
        Me.MiroirVerticalToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.MiroirVerticalToolStripMenuItem1.Text = "Miroir vertical"
        '
        'ChangementDeCoucheToolStripMenuItem1
        '
        Me.ChangementDeCoucheToolStripMenuItem1.Enabled = False
        Me.ChangementDeCoucheToolStripMenuItem1.Name = "ChangementDeCoucheToolStripMenuItem1"
        Me.ChangementDeCoucheToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.ChangementDeCoucheToolStripMenuItem1.Text = "Changement de couche"
        '
        'EditerTexteToolStripMenuItem1
        '
        Me.EditerTexteToolStripMenuItem1.Enabled = False
        Me.EditerTexteToolStripMenuItem1.Name = "EditerTexteToolStripMenuItem1"
        Me.EditerTexteToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.EditerTexteToolStripMenuItem1.Text = "Editer texte..."
        '
        'InformationToolStripMenuItem1
        '
        Me.InformationToolStripMenuItem1.Enabled = False
        Me.InformationToolStripMenuItem1.Name = "InformationToolStripMenuItem1"
        Me.InformationToolStripMenuItem1.Size = New System.Drawing.Size(240, 22)
        Me.InformationToolStripMenuItem1.Text = "Information"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 760)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PanelOutils)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TCI"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.PanelOutils.ResumeLayout(False)
        Me.PanelOutils.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouveauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerSousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerCommeEmpreinteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FichiersGerberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FichierDePercageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnnulerSupprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupprimerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RotationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiroirHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiroirVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangementDeCoucheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditerTexteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectionSuccessiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AffichageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomPlusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomMoinsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GrilleVisibleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResterSurGrilleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasDeGrilleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuCoucheComposant As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCoucheSoudure As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCoucheSerig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoucheCouranteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoucheComposantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoucheSoudureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoucheSerigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutilsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PisteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastilleRondeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastilleCarreeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastilleOvaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PastilleRectangulaireToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrouToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CercleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TexteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelOutils As System.Windows.Forms.Panel
    Friend WithEvents LabelPiste As System.Windows.Forms.Label
    Friend WithEvents ComboPiste As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPastille As System.Windows.Forms.Label
    Friend WithEvents ComboPastille As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTrou As System.Windows.Forms.Label
    Friend WithEvents ComboTrou As System.Windows.Forms.ComboBox
    Friend WithEvents LabelEmpreinte As System.Windows.Forms.Label
    Friend WithEvents ComboDossier As System.Windows.Forms.ComboBox
    Friend WithEvents ComboEmp As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupprimerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiroirHorizontalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiroirVerticalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangementDeCoucheToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditerTexteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformationToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
