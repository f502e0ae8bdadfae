''' <summary>
''' Drives the board editor's drawing tools through simulated menu clicks, mouse clicks and keys,
''' then checks the element list (`Liste`) and sampled pixel colours. Every scenario runs inside
''' `Sur` and calls `Depart` before acting. Dialog answers and expected message boxes are set up
''' with `Repondre` and `Message` before the action that opens them. The size assertions use index 4
''' of each size table, which `Tailles_LesListesDonnentLesTaillesCourantes` puts back when it
''' finishes.
''' </summary>
Public Class OutilsTests

    <Fact>
    Sub Piste_LesClicsEnchainentLesSegmentsJusquAEchap()
        Sur(Sub()
                Depart()
                F.PisteToolStripMenuItem.PerformClick()
                ' Four clicks give three segments, since each click after the first ends one
                ' segment and starts the next at the same point: (10,10)-(30,10), (30,10)-(30,30),
                ' (30,30)-(50,30).
                Clic(10, 10)
                Clic(30, 10)
                Clic(30, 30)
                Clic(50, 30)
                Touche("KeyDown", Keys.Escape)
                ' UBound 2 means three elements, one per segment.
                Assert.Equal(2, UBound(Liste))
                Assert.Equal({P(10, 10), P(30, 10), P(30, 30)}, Liste.Select(Function(e) e.O))
                Assert.Equal({P(30, 10), P(30, 30), P(50, 30)}, Liste.Select(Function(e) e.A))
                Assert.All(Liste, Sub(e) Assert.Equal(TaillePiste(4), e.Taille))
                Assert.False(Selection.TPSPlein)
                ' (30,20) is the midpoint of the vertical segment from (30,10) to (30,30).
                Assert.Equal(CouleurComposant.ToArgb(), Couleur(30, 20))
                ' After Escape, a further click must add nothing, so the upper bound stays 2.
                Clic(70, 70)
                Assert.Equal(2, UBound(Liste))
            End Sub)
    End Sub

    <Theory>
    <InlineData("PastilleRondeToolStripMenuItem", CInt(TypeElement.PastilleR))>
    <InlineData("PastilleCarreeToolStripMenuItem", CInt(TypeElement.PastilleC))>
    <InlineData("PastilleOvaleToolStripMenuItem", CInt(TypeElement.PastilleO))>
    <InlineData("PastilleRectangulaireToolStripMenuItem", CInt(TypeElement.PastilleRect))>
    Sub Pastille_ChaqueClicPoseUnePastilleEtSonTrouEnsemble(ByVal Menu As String, ByVal Typ As Integer)
        Sur(Sub()
                Depart()
                F.OutilsToolStripMenuItem.DropDownItems(Menu).PerformClick()
                Clic(40, 40)
                Clic(60, 40)
                ' Two clicks give four elements, because each pad is followed by its hole at the
                ' same origin.
                Assert.Equal(3, UBound(Liste))
                Assert.Equal({Typ, TypeElement.Trou, Typ, TypeElement.Trou}, Liste.Select(Function(e) CInt(e.Typ)))
                ' Pad and hole from one click share an IdEmp. The first click gets 1 and the
                ' second gets 2.
                Assert.Equal({1L, 1L, 2L, 2L}, Liste.Select(Function(e) e.IdEmp))
                Assert.Equal({P(40, 40), P(40, 40), P(60, 40), P(60, 40)}, Liste.Select(Function(e) e.O))
                Assert.Equal(TaillePastille(4), Liste(0).Taille)
                Assert.Equal(Tailletrou(4), Liste(1).Taille)
                ' The test samples four diagonal points just off (40,40) instead of the centre,
                ' which the hole shares. Only one of them must carry the component colour.
                Assert.Contains(CouleurComposant.ToArgb(), From d In {-0.75F, -0.5F, 0.5F, 0.75F} Select Couleur(40 + d, 40 + d))
            End Sub)
    End Sub

    <Theory>
    <InlineData("TrouToolStripMenuItem", CInt(TypeElement.Trou), CInt(TypeCouche.CompSoud))>
    <InlineData("CercleToolStripMenuItem", CInt(TypeElement.Rond), CInt(TypeCouche.Serig))>
    Sub TrouEtCercle_PosesAuClicJusquAuBoutonDroit(ByVal Menu As String, ByVal Typ As Integer, ByVal Couche As Integer)
        Sur(Sub()
                Depart()
                F.OutilsToolStripMenuItem.DropDownItems(Menu).PerformClick()
                Clic(20, 20)
                ' A right button press ends the tool, so the click at (40,20) places nothing and
                ' only the first element remains.
                Souris("MouseDown", 30, 20, MouseButtons.Right)
                Clic(40, 20)
                Assert.Equal(0, UBound(Liste))
                Assert.Equal(Typ, CInt(Liste(0).Typ))
                ' Holes go on layer CompSoud and circles on Serig, as given by the InlineData
                ' rows.
                Assert.Equal(Couche, CInt(Liste(0).Couche))
                Assert.Equal(P(20, 20), Liste(0).O)
                Assert.False(Selection.TPSPlein)
            End Sub)
    End Sub

    <Fact>
    Sub Tailles_LesListesDonnentLesTaillesCourantes()
        Sur(Sub()
                Depart()
                F.ComboPiste.SelectedIndex = 0
                F.ComboPastille.SelectedIndex = 21
                F.ComboTrou.SelectedIndex = 18
                Assert.Equal(TaillePiste(0), TaillePisteCourante)
                Assert.Equal(TaillePastille(21), TaillePastilleCourante)
                Assert.Equal(Tailletrou(18), TailleTrouCourant)
                ' Index 21 of the pad list is displayed as "7".
                Assert.Equal("7", F.ComboPastille.Text)
                ' Index 4 is restored for the other tests, which compare against TaillePiste(4),
                ' TaillePastille(4) and Tailletrou(4).
                F.ComboPiste.SelectedIndex = 4
                F.ComboPastille.SelectedIndex = 4
                F.ComboTrou.SelectedIndex = 4
            End Sub)
    End Sub

    <Fact>
    Sub Texte_NumeroteChaqueTextePose()
        Sur(Sub()
                Depart()
                ' The dialog answer is registered before the menu click that opens the dialog. It
                ' sets text "R", turns on auto-increment and sets the start number to 3.
                Repondre(Sub(d)
                             Dim t As FrmTexte = CType(d, FrmTexte)
                             t.TextBox1.Text = "R"
                             t.CBIncAuto.Checked = True
                             t.TBN.Text = "3"
                             t.BtnOK.PerformClick()
                         End Sub)
                F.TexteToolStripMenuItem.PerformClick()
                Clic(10, 50)
                Clic(30, 50)
                Touche("KeyDown", Keys.Escape)
                ' Each placed text takes the next number: 3 for the first click, 4 for the second.
                Assert.Equal({"R3", "R4"}, Liste.Select(Function(e) e.Texte))
                Assert.Equal(P(30, 50), Liste(1).O)
                Assert.Equal(TypeCouche.Comp, Liste(1).Couche)
            End Sub)
    End Sub

    <Fact>
    Sub Composant_EmpreinteEnregistreePuisPlacee()
        Sur(Sub()
                ' A unique temporary folder keeps runs from seeing each other's footprint files.
                Dim Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "tci-" & Guid.NewGuid().ToString("N"))
                ' The footprint folder path is built beneath the temporary folder, which then
                ' becomes the current directory.
                IO.Directory.CreateDirectory(Dossier & "/c:/program files/tciempreintes/Essai")
                ' This footprint's second data line holds a non-numeric value.
                IO.File.WriteAllText(Dossier & "/c:/program files/tciempreintes/Essai/Abime.Emp", """EMP 4""" & vbCrLf & "1,1" & vbCrLf & "0,x" & vbCrLf)
                Environment.CurrentDirectory = Dossier
                Depart()
                Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(20, 20), P(20, 20), 1)
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(20, 20), P(20, 20), 1)
                Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(30, 20), P(30, 20), 2)
                Fichier.NomFichier = CheminComposants & "Essai\R05.Emp"
                Evenement(F.ComboDossier, "DropDown")
                F.ComboDossier.SelectedItem = "Essai"
                ' Selecting the malformed footprint is wrapped in Message because it is expected
                ' to raise a message box.
                Message(Sub() F.ComboEmp.SelectedItem = "Abime")
                F.EnregistrerToolStripMenuItem.PerformClick()
                ' Depart runs again so that placing the saved footprint starts from a fresh run.
                Depart()
                Evenement(F.ComboDossier, "DropDown")
                F.ComboDossier.SelectedItem = "Essai"
                F.ComboEmp.SelectedItem = "R05"
                Souris("MouseMove", 100, 100, MouseButtons.None)
                Clic(100, 100)
                Assert.Equal({CInt(TypeElement.PastilleR), CInt(TypeElement.Trou), CInt(TypeElement.PastilleR)}, Liste.Take(3).Select(Function(e) CInt(e.Typ)))
                ' The saved pads at (20,20) and (30,20) land at (100,100) and (110,100). The whole
                ' footprint is shifted by (80,80) and the 10-unit spacing is kept.
                Assert.Equal({P(100, 100), P(100, 100), P(110, 100)}, Liste.Take(3).Select(Function(e) e.O))
                ' All placed elements share IdEmp 1, even though the saved pads carried 1 and 2.
                Assert.All(Liste.Take(3), Sub(e) Assert.Equal(1L, e.IdEmp))
            End Sub)
    End Sub
End Class
