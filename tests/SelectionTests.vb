Public Class SelectionTests

    <Fact>
    Sub Cadre_SelectionneEtDeplaceLeGroupe()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
                Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(30, 10), P(30, 10), 1)
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(30, 10), P(30, 10), 1)
                Glisser(5, 5, 35, 15)
                Assert.Equal(2, UBound(tps))
                Assert.True(F.CopierToolStripMenuItem.Enabled And F.RotationToolStripMenuItem1.Enabled)
                Assert.Equal(CouleurSelection.ToArgb(), Couleur(15, 10))
                Glisser(20, 10, 20, 30)
                Assert.Equal({P(10, 30), P(30, 30), P(30, 30)}, Liste.Select(Function(e) e.O))
                Assert.Equal(P(20, 30), Liste(0).A)
                Touche("KeyDown", Keys.Escape)
                Assert.False(Selection.TPSPlein)
                Assert.False(F.CopierToolStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub Cadre_SurUnBoutDePiste_EtireCeBout()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(40, 10))
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 50), P(40, 50))
                Glisser(8, 8, 12, 12)
                Glisser(10, 10, 10, 20)
                Assert.Equal(P(10, 20), Liste(0).O)
                Assert.Equal(P(40, 10), Liste(0).A)
                Glisser(38, 48, 42, 52)
                Glisser(40, 50, 40, 60)
                Assert.Equal(P(10, 50), Liste(1).O)
                Assert.Equal(P(40, 60), Liste(1).A)
            End Sub)
    End Sub

    <Fact>
    Sub Clic_AVide_FinitLaSelection()
        Sur(Sub()
                Depart()
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(30, 10), P(30, 10))
                Glisser(25, 5, 35, 15)
                Assert.True(Selection.TPSPlein)
                Clic(100, 100)
                Assert.False(Selection.TPSPlein)
                Assert.False(Liste(0).Sel)
            End Sub)
    End Sub

    <Fact>
    Sub Rotation_QuartDeTourEcritDansLaListe()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
                Element(TypeElement.PastilleO, TypeCouche.CompSoud, 0.8, P(40, 40), P(40, 40), 1)
                Glisser(5, 5, 25, 15)
                F.RotationToolStripMenuItem.PerformClick()
                Assert.Equal(P(15, 15), Liste(0).O)
                Assert.Equal(P(15, 5), Liste(0).A)
                Glisser(35, 35, 45, 45)
                F.RotationToolStripMenuItem1.PerformClick()
                Assert.Equal(TypeAngle.A90, Liste(1).Angle)
            End Sub)
    End Sub

    <Fact>
    Sub Miroirs_RetournentAutourDuCentre()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 30))
                Glisser(5, 5, 25, 35)
                F.MiroirHorizontalToolStripMenuItem.PerformClick()
                Assert.Equal(P(20, 10), Liste(0).O)
                Assert.Equal(P(10, 30), Liste(0).A)
                F.MiroirVerticalToolStripMenuItem1.PerformClick()
                Assert.Equal(P(20, 30), Liste(0).O)
                Assert.Equal(P(10, 10), Liste(0).A)
            End Sub)
    End Sub

    <Fact>
    Sub ChangementDeCouche_PassePistesEtTextesDeCote()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
                Element(TypeElement.texte, TypeCouche.Soud, 1.5, P(10, 20), P(14, 22), 0, "A1")
                Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(30, 10), P(30, 10))
                Glisser(5, 5, 35, 25)
                F.ChangementDeCoucheToolStripMenuItem.PerformClick()
                Assert.Equal({TypeCouche.Soud, TypeCouche.Comp, TypeCouche.CompSoud}.Select(Function(c) CInt(c)), Liste.Select(Function(e) CInt(e.Couche)))
                Assert.Equal(CouleurSelection.ToArgb(), Couleur(15, 10))
                Touche("KeyDown", Keys.Escape)
                Assert.Equal(CouleurSoudure.ToArgb(), Couleur(15, 10))
            End Sub)
    End Sub

    <Fact>
    Sub CopierColler_PoseUneCopieAvecDeNouveauxEmpilements()
        Sur(Sub()
                Depart()
                Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(10, 10), P(10, 10), 1)
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(10, 10), P(10, 10), 1)
                Glisser(5, 5, 15, 15)
                F.CopierToolStripMenuItem.PerformClick()
                Assert.True(F.CollerToolStripMenuItem1.Enabled)
                Assert.True(My.Computer.Clipboard.ContainsImage())
                F.CollerToolStripMenuItem.PerformClick()
                Souris("MouseMove", 50, 30, MouseButtons.None)
                Clic(50, 30)
                Assert.Equal(3, UBound(Liste))
                Assert.Equal({P(50, 30), P(50, 30)}, Liste.Skip(2).Select(Function(e) e.O))
                Assert.Equal({2L, 2L}, Liste.Skip(2).Select(Function(e) e.IdEmp))
                Assert.Equal(P(10, 10), Liste(0).O)
                Assert.False(Selection.TPSPlein)
            End Sub)
    End Sub

    <Fact>
    Sub ImageCopiee_PrendLAngleDeLaPastilleSelectionnee()
        Sur(Sub()
                Depart()
                Element(TypeElement.PastilleO, TypeCouche.CompSoud, 0.8, P(10, 10), P(10, 10))
                Element(TypeElement.PastilleO, TypeCouche.CompSoud, 0.8, P(30, 10), P(30, 10), 0, "", TypeAngle.A90)
                Glisser(25, 5, 35, 15)
                Dim Image As New Bitmap(F.PictureBox1.Width, F.PictureBox1.Height)
                Dessin.ClipBoard(Graphics.FromImage(Image))
                Dim Pix As Point = V.PixelP(P(30, 11.2))
                Assert.Equal(CouleurComposant.ToArgb(), Image.GetPixel(Pix.X, Pix.Y).ToArgb())
                Pix = V.PixelP(P(31.2, 10))
                Assert.Equal(0, Image.GetPixel(Pix.X, Pix.Y).ToArgb())
            End Sub)
    End Sub

    <Fact>
    Sub Supprimer_PuisAnnuler_RendLesElements()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
                Glisser(5, 5, 25, 15)
                F.SupprimerToolStripMenuItem1.PerformClick()
                Assert.Equal(TypeElement.Aucun, Liste(0).Typ)
                Assert.Equal(Color.Black.ToArgb(), Couleur(15, 10))
                Assert.True(F.AnnulerSupprimerToolStripMenuItem.Enabled)
                F.AnnulerSupprimerToolStripMenuItem.PerformClick()
                Assert.Equal(TypeElement.Piste, Liste(0).Typ)
                Assert.True(Selection.TPSPlein)
                Assert.False(F.AnnulerSupprimerToolStripMenuItem.Enabled)
            End Sub)
    End Sub

    <Fact>
    Sub EditerTexte_RemplaceLeTexte()
        Sur(Sub()
                Depart()
                Element(TypeElement.texte, TypeCouche.Comp, 1.5, P(10, 10), P(13.3, 11.9), 0, "R1")
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(40, 10), P(40, 10))
                Glisser(35, 5, 45, 15)
                Assert.False(F.EditerTexteToolStripMenuItem.Enabled)
                Glisser(9, 9, 12, 12)
                Assert.True(F.EditerTexteToolStripMenuItem.Enabled)
                Repondre(Sub(d)
                             CType(d, FrmTexte).TextBox1.Text = "C7"
                             CType(d, FrmTexte).BtnOK.PerformClick()
                         End Sub)
                F.EditerTexteToolStripMenuItem1.PerformClick()
                Assert.Equal("C7", Liste(0).Texte)
            End Sub)
    End Sub

    <Fact>
    Sub Information_NommeLElement()
        Sur(Sub()
                Depart()
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(40, 10), P(40, 10))
                Glisser(35, 5, 45, 15)
                Assert.Equal("Trou diamètre :0.8mm", Message(Sub() F.InformationToolStripMenuItem.PerformClick()))
            End Sub)
    End Sub

    <Fact>
    Sub SelectionSuccessive_ParcourtLesElementsUnAUn()
        Sur(Sub()
                Depart()
                Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(30, 10), P(30, 10))
                Glisser(5, 5, 35, 15)
                F.SelectionSuccessiveToolStripMenuItem.PerformClick()
                Assert.Equal({True, False}, tps.Select(Function(e) e.Valid))
                Assert.Equal(TypeElement.Piste, CType(Liste.Single(Function(e) e.Sel).Typ, TypeElement))
                F.SelectionSuccessiveToolStripMenuItem.PerformClick()
                Assert.Equal({False, True}, tps.Select(Function(e) e.Valid))
                Glisser(30, 10, 30, 20)
                Assert.Equal({P(10, 10), P(30, 20)}, Liste.Select(Function(e) e.O))
            End Sub)
    End Sub
End Class
