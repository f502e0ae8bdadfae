' Tests of saving, reading and exporting boards, each one run on the Banc thread after Depart.
' Planche builds a fixed six-element board whose known positions give the expected coordinates in
' the Gerber and drill files, and Temporaire puts each file in its own new temporary folder.
' Message and Repondre close the boxes and dialogs that the commands open, so their texts and
' results can be checked.
Imports System.Drawing.Printing

Public Class FichiersTests

    Private Shared Function Temporaire(ByVal Nom As String) As String
        ' A fresh folder for each call keeps the files of different tests apart.
        Dim Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "tci-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Dossier)
        Return IO.Path.Combine(Dossier, Nom)
    End Function

    ' une planche avec une piste, une pastille et son trou, un texte, un cercle et un trou seul
    Private Shared Sub Planche()
        ' Coordinates are in mm; the pad and its hole share Id 1 and position, which the NId and
        ' drill checks rely on.
        Element(TypeElement.Piste, TypeCouche.Comp, 0.5, P(10, 10), P(20, 10))
        Element(TypeElement.PastilleR, TypeCouche.CompSoud, 0.8, P(30, 40), P(30, 40), 1)
        Element(TypeElement.Trou, TypeCouche.CompSoud, 0.4, P(30, 40), P(30, 40), 1)
        Element(TypeElement.texte, TypeCouche.Comp, 1.5, P(10, 50), P(13.3, 51.9), 0, "R1")
        Element(TypeElement.Rond, TypeCouche.Serig, 2, P(60, 60), P(60, 60))
        Element(TypeElement.Trou, TypeCouche.CompSoud, 0.6, P(70, 20), P(70, 20))
    End Sub

    <Fact>
    Sub Enregistrer_PuisRelire_RendLaMemePlanche()
        Sur(Sub()
                Depart()
                Planche()
                ' Liste holds structures, so Clone copies their values and Avant keeps them after
                ' New empties Liste.
                Dim Avant As StrucComposant() = CType(Liste.Clone(), StrucComposant())
                Fichier.NomFichier = Temporaire("carte.tci")
                ' A name is set first, so Enregistrer writes directly instead of opening Save As.
                F.EnregistrerToolStripMenuItem.PerformClick()
                Assert.False(Fichier.SauvegardeAFaire)
                Dim Nom As String = Fichier.NomFichier
                F.NouveauToolStripMenuItem.PerformClick()
                Assert.Equal(-1, UBound(Liste))
                Fichier.NomFichier = Nom
                Fichier.Lecture()
                Assert.Equal(Avant, Liste.Take(6))
                Assert.Equal(1, Selection.NId)
                Assert.Equal("carte.tci", Fichier.ExtractionNomFichier(Nom))
                ' ExtractionChemin is expected to return the folder followed by a slash.
                Assert.Equal(IO.Path.GetDirectoryName(Nom) & "/", Fichier.ExtractionChemin(Nom))
            End Sub)
    End Sub

    <Fact>
    Sub Lecture_FichierDUnAutreType_EstRefusee()
        Sur(Sub()
                Depart()
                Planche()
                Fichier.NomFichier = Temporaire("autre.tci")
                ' The header differs from what the reader accepts, so the read must be refused and
                ' the six elements of Planche, UBound 5, left in place.
                IO.File.WriteAllText(Fichier.NomFichier, """PCB 1""" & vbCrLf)
                Assert.StartsWith("Type de Fichier incorrect", Message(Sub() Fichier.Lecture()))
                Assert.Equal(5, UBound(Liste))
                Fichier.NomFichier = Temporaire("absent.tci")
                Assert.Equal("Fichier Introuvable!", Message(Sub() Fichier.Lecture()))
                ' A valid header followed by a malformed data line; only the box it raises is
                ' closed, and its text is not checked.
                IO.File.WriteAllText(Fichier.NomFichier, """TCI 4""" & vbCrLf & "1,1" & vbCrLf & "0,x" & vbCrLf)
                Message(Sub() Fichier.Lecture())
                Planche()
                ' Writing and reading again must give seven entries, UBound 6.
                Fichier.Ecriture()
                Fichier.Lecture()
                Assert.Equal(6, UBound(Liste))
            End Sub)
    End Sub

    <Fact>
    Sub Nouveau_DemandeAvantDePerdreLesModifications()
        Sur(Sub()
                Depart()
                ' Placing one hole marks the board as modified.
                F.TrouToolStripMenuItem.PerformClick()
                Clic(20, 20)
                Touche("KeyDown", Keys.Escape)
                Assert.True(Fichier.SauvegardeAFaire)
                ' Closing the prompt without Yes or No makes SauvegardeFaite return False, so New
                ' stops and the hole stays in Liste.
                Assert.Equal("Enregistrer les modifications ?", Message(Sub() F.NouveauToolStripMenuItem.PerformClick()))
                Assert.Equal(0, UBound(Liste))
            End Sub)
    End Sub

    <Fact>
    Sub Gerber_TroisCouchesAvecOuverturesEtYRetourne()
        Sur(Sub()
                Depart()
                Planche()
                Assert.Equal("Enregistrez d'abord le circuit.", Message(Sub() F.FichiersGerberToolStripMenuItem.PerformClick()))
                Fichier.NomFichier = Temporaire("carte.tci")
                Assert.Equal("Les fichiers Gerber ont été créés", Message(Sub() F.FichiersGerberToolStripMenuItem.PerformClick()))
                ' Export files are named from the circuit name minus its .tci extension, plus a
                ' layer suffix.
                Dim Base As String = Left(Fichier.NomFichier, Len(Fichier.NomFichier) - 4)
                Dim Comp As String = IO.File.ReadAllText(Base & "-Composant.gbr")
                Dim Soud As String = IO.File.ReadAllText(Base & "-Soudure.gbr")
                Dim Serig As String = IO.File.ReadAllText(Base & "-Serig.gbr")
                ' The 0.5 mm track uses a round aperture of 0.500; Y is turned over and written in
                ' thousandths of mm, so the track from (10,10) to (20,10) is a move to
                ' X10000Y185000 and a draw to X20000Y185000.
                Assert.Contains("%ADD10C,0.500*%", Comp)
                Assert.Contains("%ADD11C,1.600X0.2*%", Comp)
                Assert.Contains("G01X10000Y185000D02*" & vbLf & "X20000Y185000D01*", Comp.Replace(vbCr, ""))
                ' The pad at (30,40) on CompSoud is flashed with D03 at Y155000 in both copper
                ' files, while the Comp track is absent from the Soud file.
                Assert.Contains("X30000Y155000D03*", Comp)
                Assert.Contains("X30000Y155000D03*", Soud)
                Assert.DoesNotContain("X20000Y185000D01*", Soud)
                ' The circle at (60,60) with Taille 2 is one counter-clockwise arc starting from
                ' X62000 with centre offset I-2000, and the Serig file has no flashes.
                Assert.Contains("G03X62000Y135000I-2000J0D01*", Serig)
                Assert.DoesNotContain("D03*", Serig)
            End Sub)
    End Sub

    <Fact>
    Sub Percage_ListeChaqueTrouEtSeulementCeuxDuCircuit()
        Sur(Sub()
                Depart()
                Planche()
                ' A second pad and hole, with Id 2, at (80,30).
                Element(TypeElement.PastilleC, TypeCouche.CompSoud, 0.8, P(80, 30), P(80, 30), 2)
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.6, P(80, 30), P(80, 30), 2)
                Fichier.NomFichier = Temporaire("carte.tci")
                Dim Drl As String = Left(Fichier.NomFichier, Len(Fichier.NomFichier) - 3) & "drl"
                Assert.Equal("Le fichier de perçage a été créé", Message(Sub() F.FichierDePercageToolStripMenuItem.PerformClick()))
                ' Tools are listed by diameter, twice Taille: 0.4 gives T1 at 0.800 and 0.6 gives
                ' T2 at 1.200; both 0.6 holes come under T2, and Y is written as 195 minus y, in
                ' mm with three decimals.
                Assert.Equal({"T1C,0.800", "T2C,1.200", "T1", "X30.000Y155.000", "T2", "X70.000Y175.000", "X80.000Y165.000"}, IO.File.ReadAllLines(Drl).Where(Function(l) l.StartsWith("T") Or l.StartsWith("X")))
                ' After Depart the same .drl file is rewritten for a board with one 0.5 hole, and
                ' only that hole may appear.
                Depart()
                Element(TypeElement.Trou, TypeCouche.CompSoud, 0.5, P(10, 10), P(10, 10))
                Fichier.NomFichier = Left(Drl, Len(Drl) - 3) & "tci"
                Message(Sub() F.FichierDePercageToolStripMenuItem.PerformClick())
                Assert.Equal({"T1C,1.000", "T1", "X10.000Y185.000"}, IO.File.ReadAllLines(Drl).Where(Function(l) l.StartsWith("T") Or l.StartsWith("X")))
            End Sub)
    End Sub

    <Fact>
    Sub Impression_EnCouleurEtEnNoir()
        Sur(Sub()
                Depart()
                Planche()
                For Each Noir As Boolean In {False, True}
                    ' PreviewPrintController renders the pages to images instead of sending them
                    ' to a printer.
                    Dim Apercu As New PreviewPrintController
                    Dim PageEnCouleur As Boolean
                    ' The dialog is answered from the timer: it is switched to preview, colour or
                    ' black is chosen and printing is started.
                    Repondre(Sub(d)
                                 Dim Imp As FrmImpression = CType(d, FrmImpression)
                                 Imp.PrintDocument1.PrintController = Apercu
                                 Imp.RBNoir.Checked = Noir
                                 Imp.BTNImprimer.PerformClick()
                                 PageEnCouleur = Imp.PrintDocument1.DefaultPageSettings.Color
                             End Sub)
                    F.ImprimerToolStripMenuItem.PerformClick()
                    Dim Page As Bitmap = CType(Apercu.GetPreviewPageInfo()(0).Image, Bitmap)
                    Dim Vert As Boolean = False, Noirs As Boolean = False
                    ' Every second pixel in each direction is checked.
                    For x As Integer = 0 To Page.Width - 1 Step 2
                        For y As Integer = 0 To Page.Height - 1 Step 2
                            Dim c As Color = Page.GetPixel(x, y)
                            ' Green means at least 60 more green than red, and dark means all
                            ' three channels below 40.
                            If c.A > 0 And c.G > c.R + 60 Then Vert = True
                            If c.A > 0 And c.R < 40 And c.G < 40 And c.B < 40 Then Noirs = True
                        Next
                    Next
                    ' In colour the page settings ask for colour and green appears without
                    ' near-black; in black only dark pixels appear.
                    Assert.Equal(Not Noir, PageEnCouleur)
                    Assert.Equal(Not Noir, Vert)
                    Assert.Equal(Noir, Noirs)
                Next
            End Sub)
    End Sub
End Class
