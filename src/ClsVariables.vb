Public Class ClsVariables
  ' DATE: 17/05/2020
  ' Variables provenant du Form1
  Public MO, MA, MCur As PointF           'coord mm des points d'appui 1, 2 et Curseur
  Public FlagTraceOn As Boolean           'True si l'on est dans une phase de trace (barre de VIEW pas utilisable)
  Public Souris As Boolean                'status du bouton de la souris (True si appuyé)
  Public FlagToucheC As Boolean           'True si la touche C est appuyée

  ' -------------- Gestion de la Grille ---------------
  Public ReadOnly Feuille As Point        ' Dimension de la feuille ("--" : en mm)
  Private ReadOnly TailleID As Point      ' Dimension de la feuille avant Zoom ("ID" = pour Ini dans, /!\ TailleI public en pixel /!\) ("--" : en pixel)
  Public TailleI As Point                 ' Taille de la surface de dessin (après Zoom) ("--" : en pixel)
  Public Decalage As Point                ' décalage : en pixels (ne tient pas compte du Zoom)

  Public ResterSurGrille As Boolean       ' La souris doit rester sur la grille (V3.0)
  Public GrilleVisible As Boolean
  Private KPixelParmm As Double           ' coef conversion pixels/mm : 1mm = KPixelParmm Pixel
  Public PasDeGrillemm As PointF          ' pas de la grille en millimètres

  Private Pzoom As Single                  ' "Z O O M " Valeur par la quelle on multiplie une dimension de la feuille
  Public Property Zoom As Single
    Get
      Return Pzoom
    End Get
    Set(Valeur As Single)
      ' Any zoom between 0.9 and 1.1 snaps to exactly 1, so a near-unit zoom gives an exact 1:1
      ' scale.
      If Valeur > 0.9 And Valeur < 1.1 Then Pzoom = 1 Else Pzoom = Valeur
      TailleI.X = CInt(TailleID.X * Pzoom)
      TailleI.Y = CInt(TailleID.Y * Pzoom)
      'Coefficient de conversion
      KPixelParmm = TailleI.X / Feuille.X
    End Set
  End Property

  ' Dimension de la feuille avant Zoom
  Public Sub New(ByVal LaFeuille As Point)
    Feuille = LaFeuille
    TailleID = Feuille
    TailleI = TailleID
    ' pour que Zoom revienne à 1.00
    Pzoom = 0.6
    ' The setter computes TailleI and KPixelParmm, so every conversion below needs this call to
    ' have run.
    Zoom = 1
    Decalage = New Point(0, 0)      ' Valeur de départ
    ' The X and Y grid steps use different divisors. A 200 x 127 mm sheet gives a 5 x 5 mm step.
    PasDeGrillemm = New PointF(Feuille.X / 40, Feuille.Y / 25.4)
    ResterSurGrille = False           ' Position de la souris avec précision
    GrilleVisible = True              ' Grille visible (V 2.9)
    FlagTraceOn = False               ' pas de tracé en cours
  End Sub

  ' Converti des millimètres en pixels
  Private Function PixelI(ByVal millim As Single) As Integer
    ' The implicit conversion to Integer rounds, so values under half a pixel become 0.
    Return millim * KPixelParmm
  End Function
  Public Function LargeurTraitPixel(ByVal l As Single) As Integer

    LargeurTraitPixel = PixelI(l)
    ' A line width that rounds to 0 pixels is forced to 1 so the line stays visible.
    If LargeurTraitPixel = 0 Then LargeurTraitPixel = 1
  End Function
  ' Converti des millimètres X, Y en pixels X, Y
  Public Function PixelI(ByVal millim As PointF) As Point
    PixelI.X = millim.X * KPixelParmm
    PixelI.Y = millim.Y * KPixelParmm
  End Function
  ' point pied à coulisse en pixels avec décalage (qui ne sert pas actuellement)
  Public Function PixelP(ByVal millim As PointF) As Point
    ' PixelP and mmP are inverses. Decalage is subtracted here and added back there, in unzoomed
    ' pixels.
    PixelP.X = millim.X * KPixelParmm - Decalage.X
    PixelP.Y = millim.Y * KPixelParmm - Decalage.Y
  End Function

  ' converti les coordonnées d'un point (pix.X, pix.Y) en pixels, en points (millimètres)
  Public Function mmI(ByVal pix As Point) As PointF
    mmI.X = pix.X / KPixelParmm
    mmI.Y = pix.Y / KPixelParmm
  End Function
  Public Function mmP(ByVal pix As Point) As PointF
    mmP.X = (pix.X + Decalage.X) / KPixelParmm
    mmP.Y = (pix.Y + Decalage.Y) / KPixelParmm
  End Function

  ' trouver un point sur la grille
  Public Function ArrondiGrilleX(ByVal n As Single) As Single
    If Not ResterSurGrille Then Return n                      ' pas de calcul si ResterSurGrille=False
    Dim ni As Single = n / PasDeGrillemm.X                 ' calcul le point exact sur sa grille
    ' Int floors, so adding 0.5 rounds to the nearest grid line. With a 2.5 mm step, 6.3 gives 3
    ' steps, which is 7.5.
    Return Int(ni + 0.5) * PasDeGrillemm.X
  End Function
  Public Function ArrondiGrilleY(ByVal n As Single) As Single
    If Not ResterSurGrille Then Return n                      ' pas de calcul si ResterSurGrille=False
    Dim ni As Single = n / PasDeGrillemm.Y                    ' calcule la grille horizontale
    Return Int(ni + 0.5) * PasDeGrillemm.Y
  End Function

  '   Renvoie le point le plus proche de la grille
  Public Function PointDeGrilleProche(ByVal p As PointF) As PointF
    PointDeGrilleProche.X = ArrondiGrilleX(p.X)
    PointDeGrilleProche.Y = ArrondiGrilleY(p.Y)
  End Function

  ' Converti un nombre avec 3 décimales en une chaine de caractère
  Public Function Format3p3(ByVal n As Single) As String
    Format3p3 = Format(n, "##0.000")  ' formate la valeur
    ' Format uses the local decimal separator. With exactly three decimals it is always the fourth
    ' character from the end, so "12,500" becomes "12.500".
    Mid(Format3p3, Len(Format3p3) - 3, 1) = "."     ' force le "." à la place de la virgule
  End Function

End Class
