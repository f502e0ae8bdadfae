''' <summary>
''' Checks what the editor draws: the grid, the red sheet borders, zoom, grid visibility, the
''' grid-pitch dialog and layer visibility. The checks read pixels through `Couleur` after menu
''' clicks, keys or dialog answers.
''' </summary>
Public Class VueTests
    ''' <summary>
    ''' WhiteSmoke is the colour the tests expect at grid points.
    ''' </summary>
    Private ReadOnly Gris As Integer = Color.WhiteSmoke.ToArgb()

    <Fact>
    Sub Demarrage_MontreLaGrilleLesBordsRougesEtLaCroix()
        Sur(Sub()
                ' tps is cleared so the test can check that showing a second Form1 sets it to an
                ' empty collection.
                tps = Nothing
                Using Autre As New Form1
                    Autre.Show()
                    Assert.Empty(tps)
                End Using
                Depart()
                ' The red borders are checked at (285,101) and (101,195).
                Assert.Equal(Color.Red.ToArgb(), Couleur(285, 101))
                Assert.Equal(Color.Red.ToArgb(), Couleur(101, 195))
                Assert.Equal(Gris, Couleur(140, 96))
                ' Three grid steps from the origin falls on a grid point.
                Assert.Equal(Gris, Couleur(V.PasDeGrillemm.X * 3, V.PasDeGrillemm.Y * 3))
            End Sub)
    End Sub

    <Fact>
    Sub Zoom_AgranditLaFeuilleEntiere()
        Sur(Sub()
                Depart()
                F.ZoomPlusToolStripMenuItem.PerformClick()
                Assert.Equal(8, V.Zoom)
                ' At zoom 8 the picture box must be wider than 285 × 8 = 2280 pixels.
                Assert.True(F.PictureBox1.Width > 285 * 8)
                Assert.Equal(Color.Red.ToArgb(), Couleur(285, 101))
                F.ZoomMoinsToolStripMenuItem.PerformClick()
                F.ZoomMoinsToolStripMenuItem.PerformClick()
                ' Zoom halves with each step, from 8 to 4 to 2. The last ZoomPlus puts it back to
                ' 4.
                Assert.Equal(2, V.Zoom)
                Assert.Equal(Color.Red.ToArgb(), Couleur(101, 195))
                F.ZoomPlusToolStripMenuItem.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Sub GrilleCacheeParLeMenuEtParLaToucheC()
        Sur(Sub()
                Depart()
                Dim x As Single = V.PasDeGrillemm.X * 3, y As Single = V.PasDeGrillemm.Y * 3
                F.GrilleVisibleToolStripMenuItem.PerformClick()
                Assert.NotEqual(Gris, Couleur(x, y))
                F.GrilleVisibleToolStripMenuItem.PerformClick()
                ' Holding C hides the grid only while the key is down, and KeyUp brings it back.
                Touche("KeyDown", Keys.C)
                Assert.NotEqual(Gris, Couleur(x, y))
                Touche("KeyUp", Keys.C)
                Assert.Equal(Gris, Couleur(x, y))
            End Sub)
    End Sub

    <Fact>
    Sub PasDeGrille_PointsJusquEnBasDeLaFeuille()
        Sur(Sub()
                Depart()
                Repondre(Sub(d)
                             Dim Pas As FrmPasDeGrille = CType(d, FrmPasDeGrille)
                             Pas.TBX.Text = "5"
                             Pas.TBY.Text = "1"
                             Pas.BTNOK.PerformClick()
                         End Sub)
                F.PasDeGrilleToolStripMenuItem.PerformClick()
                Assert.Equal(New PointF(5, 1), V.PasDeGrillemm)
                ' With a Y pitch of 1, grid points still show at y = 190, just inside the lower
                ' border checked at 195.
                Assert.Equal(Gris, Couleur(100, 190))
            End Sub)
    End Sub

    <Fact>
    Sub PasDeGrille_HorsLimitesGardeLePas()
        Sur(Sub()
                Depart()
                Dim Avant As PointF = V.PasDeGrillemm
                Dim Texte As String = Nothing
                Repondre(Sub(d)
                             Dim Pas As FrmPasDeGrille = CType(d, FrmPasDeGrille)
                             Pas.TBX.Text = "12"
                             ' Message captures the text of the box raised when the out-of-range X
                             ' pitch of 12 is confirmed. Cancel then closes the dialog.
                             Texte = Message(Sub() Pas.BTNOK.PerformClick())
                             Pas.BTnAnnuler.PerformClick()
                         End Sub)
                F.PasDeGrilleToolStripMenuItem.PerformClick()
                Assert.Equal("valeur incorrecte", Texte)
                Assert.Equal(Avant, V.PasDeGrillemm)
            End Sub)
    End Sub

    <Fact>
    Sub Couches_MenusCachentEtCoucheCouranteRecoitLesPistes()
        Sur(Sub()
                Depart()
                F.CoucheSoudureToolStripMenuItem.PerformClick()
                F.PisteToolStripMenuItem.PerformClick()
                Clic(10, 10)
                Clic(30, 10)
                Touche("KeyDown", Keys.Escape)
                Assert.Equal(TypeCouche.Soud, Liste(0).Couche)
                ' The track runs from (10,10) to (30,10), so (20,10) lies on it.
                Assert.Equal(CouleurSoudure.ToArgb(), Couleur(20, 10))
                F.MenuCoucheSoudure.PerformClick()
                Assert.False(F.MenuCoucheSoudure.Checked)
                ' Once the solder layer's menu is unchecked, that pixel reads black.
                Assert.Equal(Color.Black.ToArgb(), Couleur(20, 10))
            End Sub)
    End Sub
End Class
