''' <summary>
''' Main window of the board editor. It turns mouse, keyboard and menu events into calls on the
''' Selection, Dessin and Fichier modules, and redraws the whole board into a fresh bitmap after
''' each change. A placement tool is held as the Placement delegate together with OutilEnCours;
''' ChoixOutil and FinOutil set both, and while a tool is active every left press calls the
''' delegate. With no tool, a left press pastes, starts dragging the selection or starts a selection
''' rectangle, and MouseMove and MouseUp finish what the press began. File handlers go through
''' SauvegardeFaite before the board is replaced or the window closes.
''' </summary>
Public Class Form1

    ' Sub de placement de l'outil choisi, appelée à chaque clic ; NeFaitRien sans outil
    Private Placement As Action = AddressOf Selection.NeFaitRien
    ''' <summary>
    ''' True between ChoixOutil and the next FinOutil; while it is set, MouseDown hands left presses
    ''' to Placement, and MouseUp and SelectionSuccessive ignore input.
    ''' </summary>
    Private OutilEnCours As Boolean

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' tailles proposées en mm : largeur des pistes, rayon des pastilles et des trous
        TaillePiste = New Single() {0.2, 0.25, 0.3, 0.4, 0.5, 0.6, 0.8, 1, 1.2, 1.5, 2, 2.5, 3}
        TaillePastille = New Single() {0.5, 0.6, 0.7, 0.75, 0.8, 0.9, 1, 1.1, 1.2, 1.25, 1.3, 1.4, 1.5, 1.6, 1.75, 1.8, 2, 2.25, 2.5, 2.75, 3, 3.5}
        Tailletrou = New Single() {0.2, 0.25, 0.3, 0.35, 0.4, 0.45, 0.5, 0.55, 0.6, 0.65, 0.7, 0.75, 0.8, 0.9, 1, 1.1, 1.25, 1.5, 2}
        For Each t As Single In TaillePiste
            ComboPiste.Items.Add(t)
        Next
        ' les pastilles et les trous sont proposés par leur diamètre
        For Each t As Single In TaillePastille
            ComboPastille.Items.Add(t * 2)
        Next
        For Each t As Single In Tailletrou
            ComboTrou.Items.Add(t * 2)
        Next
        ' Index 4 gives 0.5 mm tracks, pads of radius 0.8 shown as 1.6 and holes of radius 0.4
        ' shown as 0.8; setting SelectedIndex raises the SelectedIndexChanged handlers below,
        ' which copy these into the current sizes.
        ComboPiste.SelectedIndex = 4
        ComboPastille.SelectedIndex = 4
        ComboTrou.SelectedIndex = 4

        ' Called directly with Nothing arguments so the footprint folder list is filled before the
        ' user first opens it.
        ComboDossier_DropDown(Nothing, Nothing)
        Selection.DeSelection() ' tps est vide, et non plus Nothing, dès le départ
        ' The zoom is set before TailleDessin sizes the picture box and draws the first image.
        V.Zoom = 4
        TailleDessin()
        Titre()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled when the user picks Cancel in the save prompt, or when a requested
        ' save leaves the board still marked as modified.
        If Not SauvegardeFaite() Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Redessine toute la planche dans une image neuve, puis la sélection et le cadre de sélection.
    ''' </summary>
    Public Sub DessinTout()
        ' A new bitmap the size of the picture box is drawn each time, and the layers are painted
        ' in order, so the selection rectangle ends up above the selection and the selection above
        ' the board.
        Dim Planche As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(Planche)
        g.Clear(PictureBox1.BackColor)
        Dessin.DuDessin(g)
        Dessin.DeLaSelection(g)
        Dessin.RectangleSel(g)
        g.Dispose()
        ' The previous image is disposed only after the picture box holds the new one, so it never
        ' shows a disposed bitmap.
        Dim Ancienne As Image = PictureBox1.Image
        PictureBox1.Image = Planche
        If Ancienne IsNot Nothing Then Ancienne.Dispose()
    End Sub

    ' la zone de dessin couvre la feuille entière et un peu plus, pour que les bords rouges se voient
    Private Sub TailleDessin()
        PictureBox1.Size = New Size(V.TailleI.X + 20, V.TailleI.Y + 20)
        DessinTout()
    End Sub

    Private Sub Titre()
        Me.Text = "TCI - " & Fichier.ExtractionNomFichier(Fichier.NomFichier)
    End Sub

#Region "Souris et clavier"
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Taking focus away from the toolbar combos lets later key presses reach the form's
        ' KeyDown and KeyUp handlers.
        Me.ActiveControl = Nothing
        ' The press point is computed before any branch, through V.mmP and V.PointDeGrilleProche,
        ' so every branch below, a tool's Placement included, finds it in V.MO.
        V.MO = V.PointDeGrilleProche(V.mmP(e.Location))
        ' A right press ends an active tool and is otherwise ignored.
        If e.Button = MouseButtons.Right Then
            If OutilEnCours Then FinOutil()
            Exit Sub
        End If
        If e.Button <> MouseButtons.Left Then Exit Sub

        ' Priority order: an active tool places, then a pending paste is dropped and deselected,
        ' then a press inside the selection starts a drag, and anything else starts a selection
        ' rectangle from V.MO.
        If OutilEnCours Then
            Placement()
        ElseIf Selection.CollageEnCours Then
            Selection.Collage()
            Selection.DeSelection()
            Selection.ValidationMenus()
        ElseIf Selection.ClicDedans() Then
            Selection.DeplacementEnCours = True
            ' True marks the press; MouseMove passes False for the later positions.
            Selection.Deplacer(V.MO, True)
        Else
            V.Souris = True
            V.MA = V.MO
        End If
        DessinTout()
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' V.MCur is refreshed on every move, even when nothing is being dragged.
        V.MCur = V.PointDeGrilleProche(V.mmP(e.Location))
        If V.Souris Then
            V.MA = V.MCur
        ElseIf Selection.DeplacementEnCours Then
            Selection.Deplacer(V.MCur, False)
        Else
            ' Plain hovering returns here without a redraw.
            Exit Sub
        End If
        DessinTout()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        ' A tool or a paste does its work on the press, so its release is ignored, as is a release
        ' of any button but the left one.
        If e.Button <> MouseButtons.Left Or OutilEnCours Or Selection.CollageEnCours Then Exit Sub
        If V.Souris Then
            ' A rectangle drag ends in Selection.Selection, then the rectangle flag is cleared and
            ' the menus are rechecked.
            Selection.Selection()
            V.Souris = False
            Selection.ValidationMenus()
        ElseIf Selection.DeplacementEnCours Then
            ' A drag ends by writing the moved selection back through Selection.Ecriture before
            ' the flag is cleared.
            Selection.Ecriture()
            Selection.DeplacementEnCours = False
        End If
        DessinTout()
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape also drops the selection, because FinOutil deselects.
                FinOutil()
            Case Keys.C
                ' la grille est cachée tant que la touche C est appuyée
                If Not V.FlagToucheC Then
                    ' Key repeat sends KeyDown again while C is held, and the flag limits the
                    ' redraw to the first one.
                    V.FlagToucheC = True
                    DessinTout()
                End If
        End Select
    End Sub

    Private Sub Form1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.C Then
            V.FlagToucheC = False
            DessinTout()
        End If
    End Sub
#End Region

#Region "Outils"
    ''' <summary>
    ''' Any previous tool or selection is ended first, so two tools are never active together;
    ''' handlers that build the element to place call their Selection.Creation method only after
    ''' this, since FinOutil calls Selection.DeSelection.
    ''' </summary>
    Private Sub ChoixOutil(ByVal LePlacement As Action)
        FinOutil()
        Placement = LePlacement
        OutilEnCours = True
    End Sub

    ' fin de l'outil en cours ou de la sélection
    Private Sub FinOutil()
        ' V.FlagTraceOn and V.Souris are cleared and the do-nothing Placement is put back, so the
        ' next left press selects again.
        V.FlagTraceOn = False
        V.Souris = False
        Selection.DeSelection()
        Selection.ValidationMenus()
        Placement = AddressOf Selection.NeFaitRien
        OutilEnCours = False
        DessinTout()
    End Sub

    Private Sub PisteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PisteToolStripMenuItem.Click
        ChoixOutil(AddressOf Selection.PlacementPiste)
    End Sub

    Private Sub PastilleRondeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastilleRondeToolStripMenuItem.Click
        ' The four pad shapes share PlacementElementComposite and differ only in the Creation call
        ' made after the tool is chosen.
        ChoixOutil(AddressOf Selection.PlacementElementComposite)
        Selection.CreationPastilleR()
    End Sub

    Private Sub PastilleCarreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastilleCarreeToolStripMenuItem.Click
        ChoixOutil(AddressOf Selection.PlacementElementComposite)
        Selection.CreationPastilleC()
    End Sub

    Private Sub PastilleOvaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastilleOvaleToolStripMenuItem.Click
        ChoixOutil(AddressOf Selection.PlacementElementComposite)
        Selection.CreationPastilleO()
    End Sub

    Private Sub PastilleRectangulaireToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PastilleRectangulaireToolStripMenuItem.Click
        ChoixOutil(AddressOf Selection.PlacementElementComposite)
        Selection.CreationPastilleRect()
    End Sub

    Private Sub TrouToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrouToolStripMenuItem.Click
        ' Holes and circles are placed through PlacementElement rather than the composite
        ' placement used for pads and footprints.
        ChoixOutil(AddressOf Selection.PlacementElement)
        Selection.CreationTrou()
    End Sub

    Private Sub CercleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CercleToolStripMenuItem.Click
        ChoixOutil(AddressOf Selection.PlacementElement)
        Selection.CreationRond()
    End Sub

    Private Sub TexteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexteToolStripMenuItem.Click
        ' The tool is ended before the modal text dialog opens, and an empty FrmTexte.Texte leaves
        ' no tool active.
        FinOutil()
        FrmTexte.ShowDialog()
        If FrmTexte.Texte <> "" Then
            ChoixOutil(AddressOf Selection.PlacementTexte)
            Selection.CreationTexte()
        End If
    End Sub

    ' bibliothèque d'empreintes : un dossier par famille, relue à chaque ouverture de la liste
    Private Sub ComboDossier_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDossier.DropDown
        ' The list is rebuilt from scratch on every drop-down, so folders added while the program
        ' runs appear; a missing CheminComposants folder leaves it empty.
        ComboDossier.Items.Clear()
        Try
            For Each d As String In My.Computer.FileSystem.GetDirectories(CheminComposants)
                ComboDossier.Items.Add(My.Computer.FileSystem.GetName(d))
            Next
        Catch ex As IO.DirectoryNotFoundException
            ' pas de bibliothèque d'empreintes
        End Try
    End Sub

    Private Sub ComboDossier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDossier.SelectedIndexChanged
        ComboEmp.Items.Clear()
        ' The path is a plain concatenation, so CheminComposants has to end with a path separator;
        ' only *.Emp files directly in the folder are listed, shown without their extension.
        For Each f As String In My.Computer.FileSystem.GetFiles(CheminComposants & ComboDossier.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.Emp")
            ComboEmp.Items.Add(IO.Path.GetFileNameWithoutExtension(f))
        Next
    End Sub

    Private Sub ComboEmp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboEmp.SelectedIndexChanged
        ' The tool is chosen before the footprint is read; if Fichier.LectureEMPOK returns False,
        ' FinOutil leaves no tool active.
        ChoixOutil(AddressOf Selection.PlacementElementComposite)
        If Fichier.LectureEMPOK() Then
            Selection.CreationComposant()
        Else
            FinOutil()
        End If
    End Sub

    Private Sub ComboPiste_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPiste.SelectedIndexChanged
        TaillePisteCourante = TaillePiste(ComboPiste.SelectedIndex)
    End Sub

    Private Sub ComboPastille_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPastille.SelectedIndexChanged
        ' The index reads the same array that filled the combo, so the stored value is the radius:
        ' index 4 is shown as 1.6 and stores 0.8.
        TaillePastilleCourante = TaillePastille(ComboPastille.SelectedIndex)
    End Sub

    Private Sub ComboTrou_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTrou.SelectedIndexChanged
        TailleTrouCourant = Tailletrou(ComboTrou.SelectedIndex)
    End Sub
#End Region

#Region "Edition"
    ' les modifications d'une sélection sont écrites dans Liste
    Private Sub FinModification()
        ' Each editing command below calls this after changing the selection, so the change
        ' reaches Liste, the menus and the screen in one place.
        Selection.Ecriture()
        Selection.ValidationMenus()
        DessinTout()
    End Sub

    Private Sub CopierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopierToolStripMenuItem.Click, CopierToolStripMenuItem1.Click
        Selection.Copier()
    End Sub

    Private Sub CollerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollerToolStripMenuItem.Click, CollerToolStripMenuItem1.Click
        ' Any tool or selection is ended before pasting; the paste is then dropped by a later left
        ' press through the CollageEnCours branch of MouseDown.
        FinOutil()
        Selection.Coller()
    End Sub

    Private Sub SupprimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupprimerToolStripMenuItem.Click, SupprimerToolStripMenuItem1.Click
        Selection.Supprimer()
        Selection.ValidationMenus()
    End Sub

    Private Sub AnnulerSupprimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerSupprimerToolStripMenuItem.Click
        Selection.AnnulerSupprimer()
        Selection.ValidationMenus()
    End Sub

    Private Sub RotationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotationToolStripMenuItem.Click, RotationToolStripMenuItem1.Click
        Selection.Rotation()
        FinModification()
    End Sub

    Private Sub MiroirHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiroirHorizontalToolStripMenuItem.Click, MiroirHorizontalToolStripMenuItem1.Click
        Selection.MiroirHorizontal()
        FinModification()
    End Sub

    Private Sub MiroirVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiroirVerticalToolStripMenuItem.Click, MiroirVerticalToolStripMenuItem1.Click
        Selection.MiroirVertical()
        FinModification()
    End Sub

    Private Sub ChangementDeCoucheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangementDeCoucheToolStripMenuItem.Click, ChangementDeCoucheToolStripMenuItem1.Click
        Selection.ChangementCouche()
        FinModification()
    End Sub

    Private Sub EditerTexteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditerTexteToolStripMenuItem.Click, EditerTexteToolStripMenuItem1.Click
        Selection.EditerTexte()
        FinModification()
    End Sub

    Private Sub InformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformationToolStripMenuItem.Click, InformationToolStripMenuItem1.Click
        Selection.MenuInformation()
    End Sub

    Private Sub SelectionSuccessiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectionSuccessiveToolStripMenuItem.Click
        ' Acts only when something is selected and no tool is active; otherwise the click does
        ' nothing.
        If Not Selection.TPSPlein Or OutilEnCours Then Exit Sub
        Selection.ValidationSuccessive()
        Selection.ValidationMenus()
        DessinTout()
    End Sub
#End Region

#Region "Affichage"
    Private Sub ZoomPlusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomPlusToolStripMenuItem.Click
        ' The zoom stays within 1 to 8 by doubling and halving: from the start value 4, one Zoom
        ' Plus click gives 8 and further clicks keep 8.
        If V.Zoom < 8 Then V.Zoom = V.Zoom * 2
        TailleDessin()
    End Sub

    Private Sub ZoomMoinsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomMoinsToolStripMenuItem.Click
        If V.Zoom > 1 Then V.Zoom = V.Zoom / 2
        TailleDessin()
    End Sub

    Private Sub GrilleVisibleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrilleVisibleToolStripMenuItem.Click
        V.GrilleVisible = GrilleVisibleToolStripMenuItem.Checked
        DessinTout()
    End Sub

    Private Sub ResterSurGrilleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResterSurGrilleToolStripMenuItem.Click
        V.ResterSurGrille = ResterSurGrilleToolStripMenuItem.Checked
    End Sub

    Private Sub PasDeGrilleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasDeGrilleToolStripMenuItem.Click
        ' The dialog is modal, so the redraw happens only after it closes.
        FrmPasDeGrille.ShowDialog()
        DessinTout()
    End Sub

    Private Sub MenuCouche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCoucheComposant.Click, MenuCoucheSoudure.Click, MenuCoucheSerig.Click
        ' A redraw is all these three items need.
        DessinTout()
    End Sub

    Private Sub CoucheCourante_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CoucheComposantToolStripMenuItem.Click, CoucheSoudureToolStripMenuItem.Click, CoucheSerigToolStripMenuItem.Click
        ' Works as a radio group: exactly the clicked item ends up checked, and CoucheCourante
        ' gets the matching layer.
        CoucheComposantToolStripMenuItem.Checked = sender Is CoucheComposantToolStripMenuItem
        CoucheSoudureToolStripMenuItem.Checked = sender Is CoucheSoudureToolStripMenuItem
        CoucheSerigToolStripMenuItem.Checked = sender Is CoucheSerigToolStripMenuItem
        If sender Is CoucheComposantToolStripMenuItem Then CoucheCourante = TypeCouche.Comp
        If sender Is CoucheSoudureToolStripMenuItem Then CoucheCourante = TypeCouche.Soud
        If sender Is CoucheSerigToolStripMenuItem Then CoucheCourante = TypeCouche.Serig
        DessinTout()
    End Sub
#End Region

#Region "Fichier"
    ' avant de perdre le circuit : False si l'utilisateur annule
    Private Function SauvegardeFaite() As Boolean
        ' With nothing modified, the board may be dropped without asking.
        If Not Fichier.SauvegardeAFaire Then Return True
        Select Case MsgBox("Enregistrer les modifications ?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
            Case MsgBoxResult.Yes
                ' True only if the save cleared SauvegardeAFaire; a cancelled Save As dialog
                ' writes nothing, so the board stays modified and False is returned.
                EnregistrerToolStripMenuItem_Click(Nothing, Nothing)
                Return Not Fichier.SauvegardeAFaire
            Case MsgBoxResult.No
                Return True
        End Select
        ' Cancel, or a box closed without choosing Yes or No, reaches this line and keeps the
        ' board.
        Return False
    End Function

    ' fait choisir le nom du fichier, puis l'écrit
    Private Sub EnregistrerSous(ByVal Filtre As String, ByVal Dossier As String)
        Using Dlg As New SaveFileDialog
            Dlg.Filter = Filtre
            Dlg.InitialDirectory = Dossier
            ' On cancel the Using block disposes the dialog, nothing is written and NomFichier
            ' keeps its old value.
            If Dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Fichier.NomFichier = Dlg.FileName
        End Using
        ' Both callers store the chosen folder in My.Settings.Chemin, so saving a footprint also
        ' moves the folder later offered for circuits.
        My.Settings.Chemin = Fichier.ExtractionChemin(Fichier.NomFichier)
        Fichier.Ecriture()
        Titre()
    End Sub

    Private Sub NouveauToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NouveauToolStripMenuItem.Click
        If Not SauvegardeFaite() Then Exit Sub
        ' ReDim to -1 leaves an empty array whose UBound is -1, and NId restarts at 0 with it.
        ReDim Liste(-1)
        Selection.NId = 0
        Fichier.NomFichier = ""
        ' The empty board counts as saved, and FinOutil clears tool and selection before the title
        ' is reset.
        Fichier.SauvegardeAFaire = False
        FinOutil()
        Titre()
    End Sub

    Private Sub OuvrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OuvrirToolStripMenuItem.Click
        If Not SauvegardeFaite() Then Exit Sub
        Using Dlg As New OpenFileDialog
            Dlg.Filter = "Circuits TCI (*.tci)|*.tci"
            Dlg.InitialDirectory = My.Settings.Chemin
            ' Cancelling leaves the current board and file name untouched.
            If Dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Fichier.NomFichier = Dlg.FileName
        End Using
        My.Settings.Chemin = Fichier.ExtractionChemin(Fichier.NomFichier)
        ' Tool and selection are ended before reading replaces the board, and the board just read
        ' counts as saved.
        FinOutil()
        Fichier.Lecture()
        Fichier.SauvegardeAFaire = False
        Titre()
        DessinTout()
    End Sub

    Private Sub EnregistrerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerToolStripMenuItem.Click
        ' A board that was never saved has an empty name and goes through Save As instead.
        If Fichier.NomFichier = "" Then
            EnregistrerSousToolStripMenuItem_Click(sender, e)
        Else
            Fichier.Ecriture()
        End If
    End Sub

    Private Sub EnregistrerSousToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerSousToolStripMenuItem.Click
        EnregistrerSous("Circuits TCI (*.tci)|*.tci", My.Settings.Chemin)
    End Sub

    Private Sub EnregistrerCommeEmpreinteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnregistrerCommeEmpreinteToolStripMenuItem.Click
        ' Footprints are written by the same path as circuits, with the dialog starting in
        ' CheminComposants, whose subfolders feed ComboDossier.
        EnregistrerSous("Empreintes (*.Emp)|*.Emp", CheminComposants)
    End Sub

    ' les noms des fichiers d'export sont faits à partir de celui du circuit
    Private Function NomFichierOK() As Boolean
        If Fichier.NomFichier <> "" Then Return True
        MsgBox("Enregistrez d'abord le circuit.", MsgBoxStyle.Exclamation)
        Return False
    End Function

    Private Sub FichiersGerberToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichiersGerberToolStripMenuItem.Click
        If Not NomFichierOK() Then Exit Sub
        ' One Gerber file is written for each of TypeCouche.Comp, Soud and Serig in turn, and the
        ' message appears only after all three.
        FichierGerber(TypeCouche.Comp)
        FichierGerber(TypeCouche.Soud)
        FichierGerber(TypeCouche.Serig)
        MsgBox("Les fichiers Gerber ont été créés")
    End Sub

    Private Sub FichierDePercageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FichierDePercageToolStripMenuItem.Click
        ' The drill export also runs only once the board has a file name.
        If NomFichierOK() Then FichierExcellon()
    End Sub

    Private Sub ImprimerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimerToolStripMenuItem.Click
        FrmImpression.ShowDialog()
    End Sub

    Private Sub QuitterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitterToolStripMenuItem.Click
        ' Close goes through FormClosing, so the save prompt still applies.
        Me.Close()
    End Sub
#End Region

End Class
