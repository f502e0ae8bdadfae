' Renders the board drawing onto a Graphics surface: guide marks and a sheet frame, then the
' tracks, pads, silkscreen, holes and text held in the shared array Liste, plus the entries of tps
' either highlighted or in their layer colours. DuDessin is the main entry; it calls Grille and
' then one pass per layer in a fixed order, so later passes paint over earlier ones. Each
' primitive takes element coordinates, converts them through V.PixelP and V.LargeurTraitPixel, and
' draws in the colour it is given. Text is drawn as line strokes from per-character tables that
' the constructor fills through InitPolice.
Imports System.Drawing.Drawing2D

Public Class ClsDessin

    ''' <summary>
    ''' Draws every valid entry of tps in CouleurSelection, using the same primitive as the normal
    ''' passes for each element type. The one exception is text, which appears only as an outline
    ''' box from TexteRectangle rather than as strokes. Nothing is drawn while Selection.TPSPlein is
    ''' False.
    ''' </summary>
    Public Sub DeLaSelection(ByVal g As Graphics)

        If Selection.TPSPlein = False Then Exit Sub

        For i As Integer = 0 To UBound(tps)
            ' Entries whose Valid flag is False are passed over rather than drawn, so tps can hold
            ' slots that carry no element.
            If tps(i).Valid = True Then

                Select Case tps(i).Typ

                    ' Tracks use both endpoints O and A. Pads, circles and holes use only O, with
                    ' Taille as their size.
                    Case TypeElement.Piste
                        Piste(g, tps(i).O, tps(i).A, tps(i).Taille, CouleurSelection)

                    Case TypeElement.PastilleR
                        pastilleR(g, tps(i).O, tps(i).Taille, CouleurSelection)

                    Case TypeElement.PastilleO
                        PastilleO(g, tps(i).O, tps(i).Taille, tps(i).Angle, CouleurSelection)

                    Case TypeElement.PastilleC
                        PastilleC(g, tps(i).O, tps(i).Taille, CouleurSelection)

                    Case TypeElement.PastilleRect
                        PastilleRect(g, tps(i).O, tps(i).Taille, tps(i).Angle, CouleurSelection)

                    Case TypeElement.Trou
                        Trou(g, tps(i).O, tps(i).Taille, CouleurSelection)

                    Case TypeElement.Rond
                        Rond(g, tps(i).O, tps(i).Taille, CouleurSelection)

                    ' Selected text is framed, not lettered: TexteRectangle places one
                    ' CouleurSelection box from the O and A corners and the angle.
                    Case TypeElement.texte

                        TexteRectangle(g, tps(i))

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws the valid entries of tps in their own layer colours instead of the selection colour,
    ''' and draws text as full strokes, unlike DeLaSelection. The first Select picks the colour c
    ''' and the mirror flag cou from the element's Couche; the second dispatches on its type. Like
    ''' DeLaSelection, it does nothing while Selection.TPSPlein is False.
    ''' </summary>
    Public Sub ClipBoard(ByVal g As Graphics)

        If Selection.TPSPlein = False Then Exit Sub

        ' c and cou are declared once, outside the loop. An element whose Couche matches none of
        ' the cases below therefore keeps the colour and mirror flag of the previous element; for
        ' the first element these are black and False.
        Dim c As Color = Color.Black, cou As Boolean

        For i As Integer = 0 To UBound(tps)
            If tps(i).Valid = True Then

                Select Case tps(i).Couche

                    ' Only solder-layer elements set cou to True. This makes Texte reverse and
                    ' mirror their characters, as DessinCoucheSoudure does for the normal drawing.
                    Case TypeCouche.Soud
                        c = CouleurSoudure
                        cou = True

                    ' CompSoud and Comp elements both take the component colour here, and their
                    ' text is not mirrored.
                    Case TypeCouche.CompSoud, TypeCouche.Comp
                        c = CouleurComposant
                        cou = False

                    Case TypeCouche.Serig
                        c = CouleurSerig
                        cou = False

                End Select


                Select Case tps(i).Typ

                    Case TypeElement.Piste
                        Piste(g, tps(i).O, tps(i).A, tps(i).Taille, c)

                    Case TypeElement.PastilleR
                        pastilleR(g, tps(i).O, tps(i).Taille, c)

                    Case TypeElement.PastilleO
                        PastilleO(g, tps(i).O, tps(i).Taille, tps(i).Angle, c)

                    Case TypeElement.PastilleC
                        PastilleC(g, tps(i).O, tps(i).Taille, c)

                    Case TypeElement.PastilleRect
                        PastilleRect(g, tps(i).O, tps(i).Taille, tps(i).Angle, c)

                    Case TypeElement.Rond
                        Rond(g, tps(i).O, tps(i).Taille, c)

                    Case TypeElement.texte
                        ' Text is drawn stroke by stroke with cou as its mirror argument, so
                        ' solder-side text comes out reversed here too.
                        Texte(g, tps(i).Texte, tps(i).Taille, tps(i).Angle, cou, tps(i).O, tps(i).A, c)

                    Case TypeElement.Trou
                        ' Holes ignore the layer colour chosen above and always use CouleurTrou.
                        Trou(g, tps(i).O, tps(i).Taille, CouleurTrou)

                End Select
            End If

        Next

    End Sub

    ''' <summary>
    ''' Draws the tracks and text of unselected component-layer elements in CouleurComposant, and
    ''' only while the component-layer menu item is checked. Text on this layer is never mirrored.
    ''' Pads and holes are not drawn here; DessinPastilles and DessinTrous handle them, and those
    ''' two do not filter by layer.
    ''' </summary>
    Private Sub DessinCoucheComposant(ByVal g As Graphics)

        If Form1.MenuCoucheComposant.Checked = False Then Exit Sub

        For i As Integer = 0 To UBound(Liste)
            ' Elements with Sel set are left out of every layer pass in this file, so they appear
            ' only through whatever draws the selection. VB's And evaluates both tests.
            If Liste(i).Sel = False And Liste(i).Couche = TypeCouche.Comp Then

                Select Case Liste(i).Typ

                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, CouleurComposant)

                    Case TypeElement.texte
                        Texte(g, Liste(i).Texte, Liste(i).Taille, Liste(i).Angle, False, Liste(i).O, Liste(i).A, CouleurComposant)

                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Same pass as DessinCoucheComposant, but for solder-layer tracks and text, gated by its own
    ''' menu item and drawn in CouleurSoudure. Text here is passed with miroir True, so Texte
    ''' reverses the string and DessinCaractere flips every glyph.
    ''' </summary>
    Private Sub DessinCoucheSoudure(ByVal g As Graphics)

        If Form1.MenuCoucheSoudure.Checked = False Then Exit Sub

        For i As Integer = 0 To UBound(Liste)
            If Liste(i).Sel = False And Liste(i).Couche = TypeCouche.Soud Then

                Select Case Liste(i).Typ

                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, CouleurSoudure)

                    Case TypeElement.texte
                        Texte(g, Liste(i).Texte, Liste(i).Taille, Liste(i).Angle, True, Liste(i).O, Liste(i).A, CouleurSoudure)
                End Select

            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws unselected silkscreen elements in CouleurSerig when the silkscreen menu item is
    ''' checked. Unlike the copper passes, it also handles Rond outlines, and its text is not
    ''' mirrored. DuDessin runs it after the pads, so silkscreen lines lie on top of copper.
    ''' </summary>
    Private Sub DessinCoucheSerig(ByVal g As Graphics)

        If Form1.MenuCoucheSerig.Checked = False Then Exit Sub

        For i As Integer = 0 To UBound(Liste)
            If Liste(i).Sel = False And Liste(i).Couche = TypeCouche.Serig Then

                Select Case Liste(i).Typ

                    Case TypeElement.Rond
                        Rond(g, Liste(i).O, Liste(i).Taille, CouleurSerig)

                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, CouleurSerig)

                    Case TypeElement.texte
                        Texte(g, Liste(i).Texte, Liste(i).Taille, Liste(i).Angle, False, Liste(i).O, Liste(i).A, CouleurSerig)

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills every unselected pad of the four pad types, whatever its Couche, in a single colour.
    ''' Because DuDessin runs this after both copper passes, pads cover the track ends that meet
    ''' them.
    ''' </summary>
    Private Sub DessinPastilles(ByVal g As Graphics)

        Dim c As Color
        ' Any current layer other than Soud, including Serig, gives the component colour.
        If CoucheCourante = TypeCouche.Soud Then c = CouleurSoudure Else c = CouleurComposant

        For i As Integer = 0 To UBound(Liste)
            If Liste(i).Sel = False Then
                Select Case Liste(i).Typ

                    Case TypeElement.PastilleR
                        pastilleR(g, Liste(i).O, Liste(i).Taille, c)
                    Case TypeElement.PastilleO
                        PastilleO(g, Liste(i).O, Liste(i).Taille, Liste(i).Angle, c)
                    Case TypeElement.PastilleC
                        PastilleC(g, Liste(i).O, Liste(i).Taille, c)
                    Case TypeElement.PastilleRect
                        PastilleRect(g, Liste(i).O, Liste(i).Taille, Liste(i).Angle, c)

                End Select
            End If
        Next

    End Sub

    ''' <summary>
    ''' Draws every unselected hole in CouleurTrou. It is the last pass of DuDessin, so the black
    ''' centre and cross of each hole stay visible over the pad drawn beneath it.
    ''' </summary>
    Private Sub DessinTrous(ByVal g As Graphics)

        For i As Integer = 0 To UBound(Liste)
            If Liste(i).Sel = False Then
                If Liste(i).Typ = TypeElement.Trou Then Trou(g, Liste(i).O, Liste(i).Taille, CouleurTrou)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Redraws the whole scene from back to front: guides and frame, the copper layer that is not
    ''' current, the current copper layer, pads, silkscreen, then holes. Each later pass paints over
    ''' the earlier ones, so changing this order changes what is visible wherever elements overlap.
    ''' The guides are drawn even when Liste holds no elements, because the UBound test comes after
    ''' Grille.
    ''' </summary>
    Public Sub DuDessin(ByVal g As Graphics)
        Grille(g)

        'si il n'y en pas on sort
        If UBound(Liste) = -1 Then Exit Sub

        ' The current copper layer is drawn second so that it lies on top. With Soud current, the
        ' component tracks go underneath; with any other layer current, the solder tracks do.
        If CoucheCourante = TypeCouche.Soud Then
            DessinCoucheComposant(g)
            DessinCoucheSoudure(g)
        Else
            DessinCoucheSoudure(g)
            DessinCoucheComposant(g)
        End If

        DessinPastilles(g)
        DessinCoucheSerig(g)
        DessinTrous(g)

    End Sub

    ''' <summary>
    ''' Draws the background guides: a small cross at a fixed grid point, the right and bottom edges
    ''' of V.Feuille in red, and, when enabled, one dot per grid node over the visible area. The dot
    ''' grid is skipped when V.GrilleVisible is False, when V.FlagToucheC is True, or when it would
    ''' need more than 100 columns. The cross and frame are drawn in every one of these cases.
    ''' </summary>
    Public Sub Grille(ByVal g As Graphics)

        'croix au centre
        Dim mo As PointF = New PointF(142, 96)
        ' The fixed point (142, 96) is passed through V.PointDeGrilleProche, and the cross is
        ' built around the result. Its arms reach 3 units either side, in the same coordinates as
        ' the point, before any pixel conversion.
        Dim moG As PointF = V.PointDeGrilleProche(mo)
        Dim [moD] As PointF
        Dim maD As PointF
        Dim moH As PointF
        Dim maH As PointF
        Dim moDp As Point
        Dim moHp As Point
        Dim maHp As Point
        Dim maDp As Point

        [moD].X = moG.X - 3
        [moD].Y = moG.Y
        maD.X = moG.X + 3
        maD.Y = moG.Y

        moH.X = moG.X
        moH.Y = moG.Y - 3
        maH.X = moG.X
        maH.Y = moG.Y + 3

        'conversion mm en pixels
        moDp = V.PixelP([moD])
        maDp = V.PixelP(maD)
        moHp = V.PixelP(moH)
        maHp = V.PixelP(maH)

        ' Pens.WhiteSmoke is a shared system pen, so it is used directly and never disposed.
        g.DrawLine(Pens.WhiteSmoke, moDp.X, moDp.Y, maDp.X, maDp.Y)
        g.DrawLine(Pens.WhiteSmoke, moHp.X, moHp.Y, maHp.X, maHp.Y)

        ' The red right and bottom edges of the sheet are drawn only while the picture box is wider
        ' than V.TailleI.X.
        If Form1.PictureBox1.Width - V.TailleI.X > 0 Then

            'bord du cadre en rouge
            Dim moCadre As Point = V.PixelP(New PointF(0, V.Feuille.Y))
            ' This is the bottom edge, from (0, Feuille.Y) to (Feuille.X, Feuille.Y). The right
            ' edge below runs from (Feuille.X, 0) to the same corner, so the two red lines meet at
            ' that corner and no top or left edge is drawn.
            Dim maCadre As Point = V.PixelP(New PointF(V.Feuille.X, V.Feuille.Y))
            g.DrawLine(Pens.Red, moCadre.X, moCadre.Y, maCadre.X, maCadre.Y)

            'bord du cadre en rouge
            moCadre = V.PixelP(New PointF(V.Feuille.X, 0))
            maCadre = V.PixelP(New PointF(V.Feuille.X, V.Feuille.Y))
            g.DrawLine(Pens.Red, moCadre.X, moCadre.Y, maCadre.X, maCadre.Y)

        End If

        ' From here on, only the dot grid is drawn. The cross and red frame are already on screen
        ' when either of these tests returns.
        If V.GrilleVisible = False Then Exit Sub

        If V.FlagToucheC = True Then Exit Sub

        'petite grille dans la zone visible
        Dim x, xi, xs As Single
        Dim y, yi, ys As Single

        'angle superiure gauche de la zone de travail
        Dim XiYi As PointF
        ' The view's top-left corner is V.Decalage passed through V.mmI. It gives the start of the
        ' grid range in the same units as V.PasDeGrillemm.
        XiYi = V.mmI(V.Decalage)

        'arrondi au pas de grille
        xi = Int(XiYi.X / V.PasDeGrillemm.X) * V.PasDeGrillemm.X
        ' Int floors toward negative infinity, so the start is the grid line at or before the
        ' corner, even for negative coordinates. Example with a step of 2.54: 12.3 / 2.54 = 4.84,
        ' Int gives 4, so xi = 10.16. For -1, -0.39 floors to -1, so xi = -2.54.
        yi = Int(XiYi.Y / V.PasDeGrillemm.Y) * V.PasDeGrillemm.Y

        'largeur et longueur de la zone de travail en mm
        Dim Long_Haut As PointF
        ' The size of the drawing area in pixels, converted to mm below.
        Dim TailleZone As Point
        TailleZone.X = Form1.PictureBox1.Width
        TailleZone.Y = Form1.PictureBox1.Height
        ' V.mmI receives the picture box size as a Point, so Long_Haut is the visible width and
        ' height in the grid's units rather than in pixels.
        Long_Haut = V.mmI(TailleZone)

        'angle inferieur droit de la z_t
        Dim XsYs As PointF
        XsYs.X = XiYi.X + Long_Haut.X
        XsYs.Y = XiYi.Y + Long_Haut.Y

        'arrondi au pas de grille
        xs = (Int(XsYs.X / V.PasDeGrillemm.X) + 1) * V.PasDeGrillemm.X
        ' The end is floored and then one step is added, so xs and ys always lie beyond the far
        ' edge. Example: XsYs.X = 60 with step 2.54 gives Int(23.62) = 23; adding 1 gives 24, so
        ' xs = 60.96.
        ys = (Int(XsYs.Y / V.PasDeGrillemm.Y) + 1) * V.PasDeGrillemm.Y

        ' Only the column count is tested. With xi = 10.16, xs = 60.96 and step 2.54 there are 20
        ' steps, so the dots are drawn. Above 100 steps the grid is skipped, leaving only the
        ' cross and frame.
        If (xs - xi) / V.PasDeGrillemm.X > 100 Then Exit Sub        ' pas d'affichage si beaucoup lignes

        Dim Point_Enmm As PointF
        Dim Point_Enpixel As Point
        ' p only refers to the shared Pens.WhiteSmoke, so it is not disposed at the end.
        Dim p As Pen = Pens.WhiteSmoke

        For x = xi To xs Step V.PasDeGrillemm.X
            For y = yi To ys Step V.PasDeGrillemm.Y
                Point_Enmm.X = x
                Point_Enmm.Y = y
                Point_Enpixel = V.PixelP(Point_Enmm)
                ' Each node is converted to pixels and drawn as a line one pixel long going down,
                ' which shows on screen as a single dot.
                g.DrawLine(p, Point_Enpixel.X, Point_Enpixel.Y, Point_Enpixel.X, Point_Enpixel.Y + 1)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Draws the selection rectangle between V.MO and V.MA while V.Souris is True. Both corners are
    ''' first snapped with PointDeGrilleProche, so the box lines up with grid nodes. The corners may
    ''' come in any order; the code sorts them into a top-left position and a positive size.
    ''' </summary>
    Public Sub RectangleSel(ByVal g As Graphics)

        With V

            If Not .Souris Then Exit Sub

            Dim mo, ma As Point
            mo = .PixelP(.PointDeGrilleProche(.MO))
            ma = .PixelP(.PointDeGrilleProche(.MA))
            Dim x As Integer, y As Integer
            Dim w As Integer, h As Integer

            'trouver les valeurs du rectangle
            If mo.X < ma.X Then
                x = mo.X
                w = ma.X - mo.X
            Else
                x = ma.X
                w = mo.X - ma.X
                If w = 0 Then w = 1
            End If
            If mo.Y < ma.Y Then
                y = mo.Y
                h = ma.Y - mo.Y
            Else
                y = ma.Y
                h = mo.Y - ma.Y
                If h = 0 Then h = 1
            End If

            'cadre pointille cyan pour la selection
            Dim p As New Pen(Color.Cyan, 1)
            p.DashStyle = DashStyle.Dot
            g.DrawRectangle(p, x, y, w, h)

        End With

    End Sub

    ''' <summary>
    ''' Draws a circle outline centred on mo. Its radius is rayonmm converted by
    ''' V.LargeurTraitPixel, and its pen width comes from EpaisseurRond converted the same way.
    ''' Example: a radius converting to 7 gives width 14 and demilarg 7, so the ellipse box starts 7
    ''' pixels left of and above the centre.
    ''' </summary>
    Private Sub Rond(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)

        With V

            'convertir en pixels
            Dim pmo As Point = .PixelP(mo)
            Dim p As New Pen(c, V.LargeurTraitPixel(EpaisseurRond))
            Dim width As Integer = .LargeurTraitPixel(rayonmm) * 2
            Dim demilarg As Integer = width \ 2
            g.DrawEllipse(p, pmo.X - demilarg, pmo.Y - demilarg, width, width)

        End With

    End Sub

    ''' <summary>
    ''' Draws one track segment from mo to ma, with a pen as wide as LargeurTrait converted by
    ''' V.LargeurTraitPixel. Round start and end caps extend each end by half the pen width, so
    ''' segments sharing an endpoint join without a notch. The pen is disposed once the line is
    ''' drawn.
    ''' </summary>
    Private Sub Piste(ByVal g As Graphics, ByVal mo As PointF, ByVal ma As PointF, ByVal LargeurTrait As Single, ByVal c As Color)

        With V

            'convertir en pixels
            Dim pmo, pma As Point
            pmo = .PixelP(mo)
            pma = .PixelP(ma)
            Dim p As New Pen(c, .LargeurTraitPixel(LargeurTrait))
            p.StartCap = LineCap.Round
            p.EndCap = LineCap.Round
            g.DrawLine(p, pmo.X, pmo.Y, pma.X, pma.Y)
            p.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Fills a round pad: a disc centred on mo, sized from rayonmm through V.LargeurTraitPixel,
    ''' drawn with a brush that is disposed afterwards. The box starts at the centre minus demilarg,
    ''' half of the doubled width. A converted radius of r therefore gives a 2r by 2r box starting r
    ''' pixels up and left.
    ''' </summary>
    Private Sub pastilleR(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)

        With V
            'convertir en pixels
            Dim pmo As Point = .PixelP(mo)
            Dim Width As Integer = .LargeurTraitPixel(rayonmm) * 2
            Dim demilarg As Integer = Width \ 2
            Dim s As New SolidBrush(c)

            g.FillEllipse(s, pmo.X - demilarg, pmo.Y - demilarg, Width, Width)
            s.Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Draws a square pad as a single thick line. The pen is 2 × taille wide after
    ''' V.LargeurTraitPixel, and the line runs from mo.X - taille to mo.X + taille, so the
    ''' flat-capped stroke covers a square of side 2 × taille centred on mo. Flat caps matter here,
    ''' because round or square caps would push the shape past its sides.
    ''' </summary>
    Private Sub PastilleC(ByVal g As Graphics, ByVal mo As PointF, ByVal taille As Single, ByVal c As Color)

        Dim l As Single = taille * 2

        'dessin du cadre du composant
        Dim emo, ema As PointF 'poue la largeur du trait
        Dim p As New Pen(c, V.LargeurTraitPixel(l))
        p.StartCap = LineCap.Flat       'carre
        p.EndCap = LineCap.Flat

        'extremiites du trait
        emo.X = mo.X - taille
        emo.Y = mo.Y
        ema.X = mo.X + taille
        ema.Y = mo.Y

        Dim pmo As Point = V.PixelP(emo)
        Dim pma As Point = V.PixelP(ema)
        g.DrawLine(p, pmo.X, pmo.Y, pma.X, pma.Y)

    End Sub

    ''' <summary>
    ''' Fills an oblong pad as an ellipse twice as long as it is wide. LargPixel is 2 × taille
    ''' converted by V.LargeurTraitPixel. At A0 or A180 the ellipse is 2 × LargPixel wide and
    ''' LargPixel tall; at A90 or A270 it is the other way round. Example: LargPixel = 10 when
    ''' horizontal gives a box from x - 10 to x + 10 and from y - 5 to y + 5. Any other angle value
    ''' draws nothing.
    ''' </summary>
    Private Sub PastilleO(ByVal g As Graphics, ByVal mo As PointF, ByVal taille As Single, ByVal Angle As TypeAngle, ByVal c As Color)

        Dim l As Single = taille * 2
        Dim LargPixel As Integer = V.LargeurTraitPixel(l)
        Dim pmo As Point = V.PixelP(mo)
        Dim s As New SolidBrush(c)
        ' CInt rounds halves to even. LargPixel = 5 gives 2.5, which becomes 2, so the 5-pixel
        ' side spans from 2 before the centre to 3 after it. LargPixel = 7 gives 3.5, which
        ' becomes 4.
        Dim demilarg As Integer = CInt(LargPixel / 2)

        Select Case Angle
            Case TypeAngle.A0, TypeAngle.A180
                g.FillEllipse(s, pmo.X - LargPixel, pmo.Y - demilarg, LargPixel * 2, LargPixel)

            Case TypeAngle.A90, TypeAngle.A270
                g.FillEllipse(s, pmo.X - demilarg, pmo.Y - LargPixel, LargPixel, LargPixel * 2)

        End Select

    End Sub

    ''' <summary>
    ''' Draws a rectangular pad as one flat-capped line. The pen width is l = 2 × taille, and the
    ''' line runs from mo - l to mo + l, a length of 2 × l, so the pad is twice as long as it is
    ''' wide. A0 and A180 lay it horizontally, A90 and A270 vertically. Example: taille = 0.5 gives
    ''' l = 1, a stroke 1 wide running from mo.X - 1 to mo.X + 1.
    ''' </summary>
    Private Sub PastilleRect(ByVal g As Graphics, ByVal mo As PointF, ByVal taille As Single, ByVal Angle As TypeAngle, ByVal c As Color)

        Dim l As Single = taille * 2

        'dessin du cadre du composant
        Dim emo, ema As PointF 'poue la largeur du trait
        Dim p As New Pen(c, V.LargeurTraitPixel(l))
        p.StartCap = LineCap.Flat       'carre
        p.EndCap = LineCap.Flat

        'extremiites du trait
        Select Case Angle
            Case TypeAngle.A0, TypeAngle.A180
                emo.X = mo.X - l
                emo.Y = mo.Y
                ema.X = mo.X + l
                ema.Y = mo.Y
            Case TypeAngle.A90, TypeAngle.A270
                emo.X = mo.X
                emo.Y = mo.Y - l
                ema.X = mo.X
                ema.Y = mo.Y + l
        End Select

        Dim pmo As Point = V.PixelP(emo)
        Dim pma As Point = V.PixelP(ema)
        g.DrawLine(p, pmo.X, pmo.Y, pma.X, pma.Y)

    End Sub

    ''' <summary>
    ''' Draws a hole marker centred on mo: a black filled disc of the converted radius, outlined in
    ''' c with a 1-pixel pen, plus a cross in c. The cross arms reach 1.5 times the radius in each
    ''' direction, so they stand out past the disc. Example: demilarg = 4 gives m = 6, so each arm
    ''' runs from 6 pixels on one side of the centre to 6 pixels on the other.
    ''' </summary>
    Private Sub Trou(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)

        With V
            'convertir en pixels
            Dim pmo As Point = .PixelP(mo)
            Dim p As New Pen(c, 1)
            Dim Width As Integer = .LargeurTraitPixel(rayonmm) * 2
            Dim s As New SolidBrush(Color.Black)
            Dim orig As Point = pmo
            Dim demilarg As Integer = Width \ 2
            orig.X = pmo.X - demilarg
            orig.Y = pmo.Y - demilarg
            ' The fill comes first and the outline second, so the c outline stays visible around
            ' the black fill.
            g.FillEllipse(s, orig.X, orig.Y, Width, Width)
            g.DrawEllipse(p, orig.X, orig.Y, Width, Width)
            Dim m As Integer = CInt(demilarg * 1.5)
            g.DrawLine(p, pmo.X - m, pmo.Y, pmo.X + m, pmo.Y)
            g.DrawLine(p, pmo.X, pmo.Y - m, pmo.X, pmo.Y + m)
        End With

    End Sub

    ''' <summary>
    ''' Outlines the box of a text element in CouleurSelection from its two anchor points. L and H
    ''' are the absolute pixel distances between O and A. The angle decides which corner of the box
    ''' O is: top-left at A0, bottom-left at A90, bottom-right at A180, top-right at A270. Example:
    ''' O at (100, 50), A at (160, 70) and A90 give L = 60, H = 20, and a box from (100, 30) sized
    ''' 60 by 20.
    ''' </summary>
    Private Sub TexteRectangle(ByVal g As Graphics, ByVal e As StrucSelection)

        Dim mop As Point = V.PixelP(e.O)
        Dim map As Point = V.PixelP(e.A)
        Dim L As Integer = Math.Abs(map.X - mop.X)
        Dim H As Integer = Math.Abs(map.Y - mop.Y)
        Dim rect As Rectangle
        Select Case e.Angle
            Case TypeAngle.A0
                rect.X = mop.X
                rect.Y = mop.Y
                rect.Width = L
                rect.Height = H
            Case TypeAngle.A90
                rect.X = mop.X
                rect.Y = mop.Y - H
                rect.Width = L
                rect.Height = H
            Case TypeAngle.A180
                rect.X = mop.X - L
                rect.Y = mop.Y - H
                rect.Width = L
                rect.Height = H
            Case TypeAngle.A270
                rect.X = mop.X - L
                rect.Y = mop.Y
                rect.Width = L
                rect.Height = H
        End Select

        Dim p As New Pen(CouleurSelection, 1)
        g.DrawRectangle(p, rect)

    End Sub

    ''' <summary>
    ''' Draws a string as stroke characters starting near O and advancing in the direction set by
    ''' angle. Each character is uppercased and picks its stroke table. DessinCaractere draws it and
    ''' then moves the shared cursor xcur, ycur past it. Characters without a Case are neither drawn
    ''' nor given any space. With miroir True the string is reversed first and each glyph is
    ''' flipped, so the whole line reads mirrored.
    ''' </summary>
    Private Sub Texte(ByVal g As Graphics, ByVal texte As String, ByVal taille As Single, ByVal angle As TypeAngle, ByVal miroir As Boolean, ByVal O As PointF, ByVal A As PointF, ByVal c As Color)

        If Len(texte) = 0 Then Exit Sub
        If miroir = True Then texte = StrReverse(texte)
        Dim Origine As PointF
        ' The start point is pushed 0.4 units from O: +Y at A0, +X at A90, -Y at A180, -X at A270.
        ' This is always the glyph's own downward direction as DessinCaractere rotates it.
        ' Example: O = (10, 20) at A0 gives Origine = (10, 20.4).
        Select Case angle
            Case TypeAngle.A0
                Origine.X = O.X
                Origine.Y = O.Y + 0.4
            Case TypeAngle.A90
                Origine.X = O.X + 0.4
                Origine.Y = O.Y
            Case TypeAngle.A180
                Origine.X = O.X
                Origine.Y = O.Y - 0.4
            Case TypeAngle.A270
                Origine.X = O.X - 0.4
                Origine.Y = O.Y
        End Select
        Dim op As Point = V.PixelP(Origine)
        Dim xcur As Integer = op.X
        Dim ycur As Integer = op.Y
        ' tp is the character cell size in pixels. DessinCaractere multiplies every stroke
        ' coordinate by it and advances the cursor by 1.1 × tp per character.
        Dim tp As Integer = V.LargeurTraitPixel(taille)
        For i As Integer = 1 To Len(texte)
            Dim lettre As String = Mid(texte, i, 1)
            ' UCase makes lowercase input use the same tables as capitals.
            lettre = UCase(lettre)
            ' Each Case passes its stroke table along with the cursor by reference, so the
            ' position reached after one character is where the next one starts.
            Select Case lettre

                Case "A", Chr(192)
                    DessinCaractere(g, tp, angle, miroir, c, la, xcur, ycur)

                Case "B"
                    DessinCaractere(g, tp, angle, miroir, c, lb, xcur, ycur)

                Case "C"
                    DessinCaractere(g, tp, angle, miroir, c, lc, xcur, ycur)

                Case "D"
                    DessinCaractere(g, tp, angle, miroir, c, ld, xcur, ycur)

                Case "E"
                    DessinCaractere(g, tp, angle, miroir, c, le, xcur, ycur)

                Case "F"
                    DessinCaractere(g, tp, angle, miroir, c, lf, xcur, ycur)

                Case "G"
                    DessinCaractere(g, tp, angle, miroir, c, lg, xcur, ycur)

                Case "H"
                    DessinCaractere(g, tp, angle, miroir, c, lh, xcur, ycur)

                Case "I"
                    DessinCaractere(g, tp, angle, miroir, c, li, xcur, ycur)

                Case "J"
                    DessinCaractere(g, tp, angle, miroir, c, lj, xcur, ycur)

                Case "K"
                    DessinCaractere(g, tp, angle, miroir, c, lk, xcur, ycur)

                Case "L"
                    DessinCaractere(g, tp, angle, miroir, c, ll, xcur, ycur)

                Case "M"
                    DessinCaractere(g, tp, angle, miroir, c, lm, xcur, ycur)

                Case "N"
                    DessinCaractere(g, tp, angle, miroir, c, ln, xcur, ycur)

                Case "O"
                    DessinCaractere(g, tp, angle, miroir, c, lo, xcur, ycur)

                Case "P"
                    DessinCaractere(g, tp, angle, miroir, c, lp, xcur, ycur)

                Case "Q"
                    DessinCaractere(g, tp, angle, miroir, c, lq, xcur, ycur)

                Case "R"
                    DessinCaractere(g, tp, angle, miroir, c, lr, xcur, ycur)

                Case "S"
                    DessinCaractere(g, tp, angle, miroir, c, ls, xcur, ycur)

                Case "T"
                    DessinCaractere(g, tp, angle, miroir, c, lt, xcur, ycur)

                Case "U"
                    DessinCaractere(g, tp, angle, miroir, c, lu, xcur, ycur)

                Case "V"
                    DessinCaractere(g, tp, angle, miroir, c, lv, xcur, ycur)

                Case "W"
                    DessinCaractere(g, tp, angle, miroir, c, lw, xcur, ycur)

                Case "X"
                    DessinCaractere(g, tp, angle, miroir, c, lx, xcur, ycur)

                Case "Y"
                    DessinCaractere(g, tp, angle, miroir, c, ly, xcur, ycur)

                Case "Z"
                    DessinCaractere(g, tp, angle, miroir, c, lz, xcur, ycur)

                Case "0"
                    DessinCaractere(g, tp, angle, miroir, c, l0, xcur, ycur)

                Case "1"
                    DessinCaractere(g, tp, angle, miroir, c, l1, xcur, ycur)

                Case "2"
                    DessinCaractere(g, tp, angle, miroir, c, l2, xcur, ycur)

                Case "3"
                    DessinCaractere(g, tp, angle, miroir, c, l3, xcur, ycur)

                Case "4"
                    DessinCaractere(g, tp, angle, miroir, c, l4, xcur, ycur)

                Case "5"
                    DessinCaractere(g, tp, angle, miroir, c, l5, xcur, ycur)

                Case "6"
                    DessinCaractere(g, tp, angle, miroir, c, l6, xcur, ycur)

                Case "7"
                    DessinCaractere(g, tp, angle, miroir, c, l7, xcur, ycur)

                Case "8"
                    DessinCaractere(g, tp, angle, miroir, c, l8, xcur, ycur)

                Case "9"
                    DessinCaractere(g, tp, angle, miroir, c, l9, xcur, ycur)

                Case "("
                    DessinCaractere(g, tp, angle, miroir, c, lParG, xcur, ycur)

                Case ")"
                    DessinCaractere(g, tp, angle, miroir, c, lParD, xcur, ycur)

                Case "="
                    DessinCaractere(g, tp, angle, miroir, c, lEgal, xcur, ycur)

                Case "+"
                    DessinCaractere(g, tp, angle, miroir, c, lPlus, xcur, ycur)

                Case "-"
                    DessinCaractere(g, tp, angle, miroir, c, lMoins, xcur, ycur)

                Case "*"
                    DessinCaractere(g, tp, angle, miroir, c, lMult, xcur, ycur)

                Case "/"
                    DessinCaractere(g, tp, angle, miroir, c, lDiv, xcur, ycur)

                Case ","
                    DessinCaractere(g, tp, angle, miroir, c, lVirg, xcur, ycur)

                Case ";"
                    DessinCaractere(g, tp, angle, miroir, c, lPVirg, xcur, ycur)

                Case "%"
                    DessinCaractere(g, tp, angle, miroir, c, lPC, xcur, ycur)

                Case "!"
                    DessinCaractere(g, tp, angle, miroir, c, lPEX, xcur, ycur)

                Case ":"
                    DessinCaractere(g, tp, angle, miroir, c, l2P, xcur, ycur)

                Case ">"
                    DessinCaractere(g, tp, angle, miroir, c, lSup, xcur, ycur)

                Case "<"
                    DessinCaractere(g, tp, angle, miroir, c, lInf, xcur, ycur)

                Case """"
                    DessinCaractere(g, tp, angle, miroir, c, lDcote, xcur, ycur)

                Case "'"
                    DessinCaractere(g, tp, angle, miroir, c, lApo, xcur, ycur)

                Case "µ"
                    DessinCaractere(g, tp, angle, miroir, c, lµ, xcur, ycur)

                Case "&"
                    DessinCaractere(g, tp, angle, miroir, c, leti, xcur, ycur)

                Case " "
                    ' A space draws nothing. DessinEspace advances the cursor by the same 1.1 × tp
                    ' a glyph would.
                    DessinEspace(g, tp, angle, xcur, ycur)

                Case "#"
                    DessinCaractere(g, tp, angle, miroir, c, ldiese, xcur, ycur)

                Case "€"
                    DessinCaractere(g, tp, angle, miroir, c, leuro, xcur, ycur)

                Case "@"
                    DessinCaractere(g, tp, angle, miroir, c, larobas, xcur, ycur)

                Case "."
                    DessinCaractere(g, tp, angle, miroir, c, lpoint, xcur, ycur)

                ' These character codes select the accented tables lecirc, leaigu, legrave,
                ' lccedille and locirc, whose extra strokes reach above or below the usual cell.
                Case Chr(202)
                    DessinCaractere(g, tp, angle, miroir, c, lecirc, xcur, ycur)

                Case Chr(201)
                    DessinCaractere(g, tp, angle, miroir, c, leaigu, xcur, ycur)

                Case Chr(200)
                    DessinCaractere(g, tp, angle, miroir, c, legrave, xcur, ycur)

                Case Chr(199)
                    DessinCaractere(g, tp, angle, miroir, c, lccedille, xcur, ycur)

                Case Chr(212)
                    DessinCaractere(g, tp, angle, miroir, c, locirc, xcur, ycur)

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Draws one glyph. Each element of caractere is a stroke from (xo, yo) to (xa, ya) in cell
    ''' units, scaled by tp and placed relative to the cursor; the cursor then moves 1.1 × tp along
    ''' the text direction. Without mirroring, A0 draws the cell as is, A90 maps (x, y) to (y, -x),
    ''' A180 to (-x, -y) and A270 to (-y, x). Round pen caps let strokes that share an endpoint join
    ''' smoothly.
    ''' </summary>
    Private Sub DessinCaractere(ByVal g As Graphics, ByVal tp As Integer, ByVal angle As TypeAngle, ByVal miroir As Boolean, ByVal c As Color, ByVal caractere() As StrucCar, ByRef xcur As Integer, ByRef ycur As Integer)

        ' tp / 6 is rounded to Integer, and a result of 0 is raised to 1 so that tiny text still
        ' draws. Example: tp = 20 gives 3.33, a 3-pixel pen. tp = 3 gives 0.5, which rounds to
        ' even 0 and is then raised to 1.
        Dim Epaisseur As Integer = tp / 6
        If Epaisseur = 0 Then Epaisseur = 1
        Dim p As New Pen(c, Epaisseur)
        p.StartCap = LineCap.Round
        p.EndCap = LineCap.Round
        If miroir Then
            ' Mirroring flips each glyph across its cell. At A0, x becomes 0.8 - x, where 0.8 is
            ' the widest x the tables use.
            Select Case angle
                Case TypeAngle.A0
                    For i As Integer = 0 To UBound(caractere)
                        ' Example at A0, mirrored, with tp = 20: stroke la(0), from (0, 0.9) to
                        ' (0.4, 0), becomes (xcur + 16, ycur + 18) to (xcur + 8, ycur).
                        Dim xo As Integer = (0.8 - caractere(i).xo) * tp + xcur
                        Dim yo As Integer = caractere(i).yo * tp + ycur
                        Dim xa As Integer = (0.8 - caractere(i).xa) * tp + xcur
                        Dim ya As Integer = caractere(i).ya * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                    xcur = xcur + 1.1 * tp
                Case TypeAngle.A90
                    ' In the mirrored A90, A180 and A270 cases, the cursor moves before the
                    ' strokes are drawn, so each glyph is placed from the updated cursor. A90 maps
                    ' (x, y) to (y, x) and A180 to (x, -y).
                    ycur = ycur - 1.1 * tp
                    For i As Integer = 0 To UBound(caractere)
                        Dim xo As Integer = caractere(i).yo * tp + xcur
                        Dim yo As Integer = caractere(i).xo * tp + ycur
                        Dim xa As Integer = caractere(i).ya * tp + xcur
                        Dim ya As Integer = caractere(i).xa * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                Case TypeAngle.A180
                    xcur = xcur - 1.1 * tp
                    For i As Integer = 0 To UBound(caractere)
                        Dim xo As Integer = caractere(i).xo * tp + xcur
                        Dim yo As Integer = -caractere(i).yo * tp + ycur
                        Dim xa As Integer = caractere(i).xa * tp + xcur
                        Dim ya As Integer = -caractere(i).ya * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                Case TypeAngle.A270
                    ycur = ycur + 1.1 * tp
                    For i As Integer = 0 To UBound(caractere)
                        ' The mirrored A270 flips both axes inside the cell. 0.9 is the cell
                        ' height, subtracted from yo and ya; 0.8 is the cell width, subtracted
                        ' from xo and xa.
                        Dim xo As Integer = (0.9 - caractere(i).yo) * tp + xcur
                        Dim yo As Integer = (0.8 - caractere(i).xo) * tp + ycur
                        Dim xa As Integer = (0.9 - caractere(i).ya) * tp + xcur
                        Dim ya As Integer = (0.8 - caractere(i).xa) * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
            End Select
        Else
            Select Case angle
                Case TypeAngle.A0
                    For i As Integer = 0 To UBound(caractere)
                        ' Example at A0 with tp = 20 and the cursor at (100, 50): stroke la(0),
                        ' from (0, 0.9) to (0.4, 0), becomes (100, 68) to (108, 50). The cursor
                        ' then moves to x = 122.
                        Dim xo As Integer = caractere(i).xo * tp + xcur
                        Dim yo As Integer = caractere(i).yo * tp + ycur
                        Dim xa As Integer = caractere(i).xa * tp + xcur
                        Dim ya As Integer = caractere(i).ya * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                    xcur = xcur + 1.1 * tp
                Case TypeAngle.A90
                    For i As Integer = 0 To UBound(caractere)
                        ' A90 turns the glyph a quarter turn so it reads upward: cell x becomes -Y
                        ' and cell y becomes +X. Example with tp = 20: cell point (0.4, 0) lands 8
                        ' pixels above the cursor.
                        Dim xo As Integer = caractere(i).yo * tp + xcur
                        Dim yo As Integer = -caractere(i).xo * tp + ycur
                        Dim xa As Integer = caractere(i).ya * tp + xcur
                        Dim ya As Integer = -caractere(i).xa * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                    ' The Double result of the step is rounded back to Integer. Example: tp = 15
                    ' gives a 16.5 step, so the new position is the nearest integer, with ties
                    ' going to even.
                    ycur = ycur - 1.1 * tp
                Case TypeAngle.A180
                    For i As Integer = 0 To UBound(caractere)
                        ' A180 negates both cell axes, so the glyph is upside down compared with
                        ' A0 and extends left of and above the cursor. The cursor then moves left.
                        Dim xo As Integer = -caractere(i).xo * tp + xcur
                        Dim yo As Integer = -caractere(i).yo * tp + ycur
                        Dim xa As Integer = -caractere(i).xa * tp + xcur
                        Dim ya As Integer = -caractere(i).ya * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                    xcur = xcur - 1.1 * tp
                Case TypeAngle.A270
                    For i As Integer = 0 To UBound(caractere)
                        ' A270 maps cell x to +Y and cell y to -X, the quarter turn opposite to
                        ' A90. The cursor moves down after each glyph.
                        Dim xo As Integer = -caractere(i).yo * tp + xcur
                        Dim yo As Integer = caractere(i).xo * tp + ycur
                        Dim xa As Integer = -caractere(i).ya * tp + xcur
                        Dim ya As Integer = caractere(i).xa * tp + ycur
                        If Not ((xo = xa) Or (yo = ya)) And tp < 40 Then Epaisseur = Epaisseur * 0.75
                        g.DrawLine(p, xo, yo, xa, ya)
                    Next
                    ycur = ycur + 1.1 * tp
            End Select
        End If
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Moves the cursor by one character step, 1.1 × tp, without drawing. The direction for each
    ''' angle matches DessinCaractere, whose mirrored and normal cases advance the same way, so no
    ''' mirror flag is needed.
    ''' </summary>
    Private Sub DessinEspace(ByVal g As Graphics, ByVal tp As Integer, ByVal angle As TypeAngle, ByRef xcur As Integer, ByRef ycur As Integer)

        Select Case angle
            Case TypeAngle.A0
                xcur = xcur + 1.1 * tp
            Case TypeAngle.A90
                ycur = ycur - 1.1 * tp
            Case TypeAngle.A180
                xcur = xcur - 1.1 * tp
            Case TypeAngle.A270
                ycur = ycur + 1.1 * tp
        End Select
    End Sub

    ''' <summary>
    ''' Fills the stroke tables that Texte uses. Each element is one straight stroke from (xo, yo)
    ''' to (xa, ya) in a cell where x runs from 0 to 0.8 left to right and y runs from 0 at the top
    ''' to 0.9 at the bottom. DessinCaractere later scales the cell by tp. It draws indices 0 to
    ''' UBound of each table, so adding a stroke here needs that table's upper bound raised to
    ''' match.
    ''' </summary>
    Private Sub InitPolice()

        'lettre a
        la(0).xo = 0
        ' The A is two legs meeting at the top centre (0.4, 0), plus a crossbar at y = 0.7. With
        ' tp = 20, the legs span 16 pixels wide and 18 pixels tall.
        la(0).yo = 0.9
        la(0).xa = 0.4
        la(0).ya = 0
        la(1).xo = 0.4
        la(1).yo = 0
        la(1).xa = 0.8
        la(1).ya = 0.9
        la(2).xo = 0.1
        la(2).yo = 0.7
        la(2).xa = 0.7
        la(2).ya = 0.7

        'lettre b
        lb(0).xo = 0
        ' Most of the B is one chain in which each stroke starts where the previous one ended, so
        ' the round caps hide the joints. Stroke 5 restarts at the left edge to draw the middle
        ' bar.
        lb(0).yo = 0
        lb(0).xa = 0
        lb(0).ya = 0.9
        lb(1).xo = 0
        lb(1).yo = 0
        lb(1).xa = 0.6
        lb(1).ya = 0
        lb(2).xo = 0.6
        lb(2).yo = 0
        lb(2).xa = 0.7
        lb(2).ya = 0.1
        lb(3).xo = 0.7
        lb(3).yo = 0.1
        lb(3).xa = 0.7
        lb(3).ya = 0.3
        lb(4).xo = 0.7
        lb(4).yo = 0.3
        lb(4).xa = 0.6
        lb(4).ya = 0.4
        lb(5).xo = 0
        lb(5).yo = 0.4
        lb(5).xa = 0.7
        lb(5).ya = 0.4
        lb(6).xo = 0.7
        lb(6).yo = 0.4
        lb(6).xa = 0.8
        lb(6).ya = 0.5
        lb(7).xo = 0.8
        lb(7).yo = 0.5
        lb(7).xa = 0.8
        lb(7).ya = 0.8
        lb(8).xo = 0.8
        lb(8).yo = 0.8
        lb(8).xa = 0.7
        lb(8).ya = 0.9
        lb(9).xo = 0.7
        lb(9).yo = 0.9
        lb(9).xa = 0
        lb(9).ya = 0.9
        'lettre c
        lc(0).xo = 0.8
        lc(0).yo = 0.2
        lc(0).xa = 0.6
        lc(0).ya = 0
        lc(1).xo = 0.6
        lc(1).yo = 0
        lc(1).xa = 0.2
        lc(1).ya = 0
        lc(2).xo = 0.2
        lc(2).yo = 0
        lc(2).xa = 0
        lc(2).ya = 0.2
        lc(3).xo = 0
        lc(3).yo = 0.2
        lc(3).xa = 0
        lc(3).ya = 0.7
        lc(4).xo = 0
        lc(4).yo = 0.7
        lc(4).xa = 0.2
        lc(4).ya = 0.9
        lc(5).xo = 0.2
        lc(5).yo = 0.9
        lc(5).xa = 0.6
        lc(5).ya = 0.9
        lc(6).xo = 0.6
        lc(6).yo = 0.9
        lc(6).xa = 0.8
        lc(6).ya = 0.7
        'lettre d
        ld(0).xo = 0
        ld(0).yo = 0
        ld(0).xa = 0
        ld(0).ya = 0.9
        ld(1).xo = 0
        ld(1).yo = 0.9
        ld(1).xa = 0.6
        ld(1).ya = 0.9
        ld(2).xo = 0.6
        ld(2).yo = 0.9
        ld(2).xa = 0.8
        ld(2).ya = 0.7
        ld(3).xo = 0.8
        ld(3).yo = 0.7
        ld(3).xa = 0.8
        ld(3).ya = 0.2
        ld(4).xo = 0.8
        ld(4).yo = 0.2
        ld(4).xa = 0.6
        ld(4).ya = 0
        ld(5).xo = 0.6
        ld(5).yo = 0
        ld(5).xa = 0
        ld(5).ya = 0
        'lettre e
        le(0).xo = 0.8
        le(0).yo = 0
        le(0).xa = 0
        le(0).ya = 0
        le(1).xo = 0
        le(1).yo = 0
        le(1).xa = 0
        le(1).ya = 0.9
        le(2).xo = 0
        le(2).yo = 0.9
        le(2).xa = 0.8
        le(2).ya = 0.9
        le(3).xo = 0
        le(3).yo = 0.4
        le(3).xa = 0.5
        le(3).ya = 0.4
        'lettre f
        lf(0).xo = 0.8
        lf(0).yo = 0
        lf(0).xa = 0
        lf(0).ya = 0
        lf(1).xo = 0
        lf(1).yo = 0
        lf(1).xa = 0
        lf(1).ya = 0.9
        lf(2).xo = 0
        lf(2).yo = 0.4
        lf(2).xa = 0.5
        lf(2).ya = 0.4
        'lettre g
        lg(0).xo = 0.8
        lg(0).yo = 0.2
        lg(0).xa = 0.6
        lg(0).ya = 0
        lg(1).xo = 0.6
        lg(1).yo = 0
        lg(1).xa = 0.2
        lg(1).ya = 0
        lg(2).xo = 0.2
        lg(2).yo = 0
        lg(2).xa = 0
        lg(2).ya = 0.2
        lg(3).xo = 0
        lg(3).yo = 0.2
        lg(3).xa = 0
        lg(3).ya = 0.7
        lg(4).xo = 0
        lg(4).yo = 0.7
        lg(4).xa = 0.2
        lg(4).ya = 0.9
        lg(5).xo = 0.2
        lg(5).yo = 0.9
        lg(5).xa = 0.6
        lg(5).ya = 0.9
        lg(6).xo = 0.6
        lg(6).yo = 0.9
        lg(6).xa = 0.8
        lg(6).ya = 0.7
        lg(7).xo = 0.8
        lg(7).yo = 0.7
        lg(7).xa = 0.8
        lg(7).ya = 0.5
        lg(8).xo = 0.8
        lg(8).yo = 0.5
        lg(8).xa = 0.5
        lg(8).ya = 0.5
        'lettre h
        lh(0).xo = 0
        lh(0).yo = 0
        lh(0).xa = 0
        lh(0).ya = 0.9
        lh(1).xo = 0.8
        lh(1).yo = 0
        lh(1).xa = 0.8
        lh(1).ya = 0.9
        lh(2).xo = 0
        lh(2).yo = 0.4
        lh(2).xa = 0.8
        lh(2).ya = 0.4
        'lettre i
        li(0).xo = 0.4
        li(0).yo = 0
        li(0).xa = 0.4
        li(0).ya = 0.9
        li(1).xo = 0.3
        li(1).yo = 0
        li(1).xa = 0.5
        li(1).ya = 0
        li(2).xo = 0.3
        li(2).yo = 0.9
        li(2).xa = 0.5
        li(2).ya = 0.9
        'lettre j
        lj(0).xo = 0
        lj(0).yo = 0.5
        lj(0).xa = 0
        lj(0).ya = 0.7
        lj(1).xo = 0
        lj(1).yo = 0.7
        lj(1).xa = 0.2
        lj(1).ya = 0.9
        lj(2).xo = 0.2
        lj(2).yo = 0.9
        lj(2).xa = 0.5
        lj(2).ya = 0.9
        lj(3).xo = 0.5
        lj(3).yo = 0.9
        lj(3).xa = 0.7
        lj(3).ya = 0.7
        lj(4).xo = 0.7
        lj(4).yo = 0.7
        lj(4).xa = 0.7
        lj(4).ya = 0
        lj(5).xo = 0.6
        lj(5).yo = 0
        lj(5).xa = 0.8
        lj(5).ya = 0
        'lettre k
        lk(0).xo = 0
        lk(0).yo = 0
        lk(0).xa = 0
        lk(0).ya = 0.9
        lk(1).xo = 0
        lk(1).yo = 0.6
        lk(1).xa = 0.8
        lk(1).ya = 0
        lk(2).xo = 0.8
        lk(2).yo = 0.9
        lk(2).xa = 0.4
        lk(2).ya = 0.3
        'lettre l
        ll(0).xo = 0
        ll(0).yo = 0
        ll(0).xa = 0
        ll(0).ya = 0.9
        ll(1).xo = 0
        ll(1).yo = 0.9
        ll(1).xa = 0.8
        ll(1).ya = 0.9
        'lettre m
        lm(0).xo = 0
        lm(0).yo = 0.9
        lm(0).xa = 0
        lm(0).ya = 0
        lm(1).xo = 0
        lm(1).yo = 0
        lm(1).xa = 0.4
        lm(1).ya = 0.5
        lm(2).xo = 0.4
        lm(2).yo = 0.5
        lm(2).xa = 0.8
        lm(2).ya = 0
        lm(3).xo = 0.8
        lm(3).yo = 0
        lm(3).xa = 0.8
        lm(3).ya = 0.9
        'lettre n
        ln(0).xo = 0
        ln(0).yo = 0.9
        ln(0).xa = 0
        ln(0).ya = 0
        ln(1).xo = 0
        ln(1).yo = 0
        ln(1).xa = 0.8
        ln(1).ya = 0.9
        ln(2).xo = 0.8
        ln(2).yo = 0.9
        ln(2).xa = 0.8
        ln(2).ya = 0
        'lettre o
        lo(0).xo = 0.3
        ' O is a closed chain of twelve strokes, each starting at the previous end point, with
        ' short diagonals at the rounded corners.
        lo(0).yo = 0
        lo(0).xa = 0.5
        lo(0).ya = 0
        lo(1).xo = 0.5
        lo(1).yo = 0
        lo(1).xa = 0.7
        lo(1).ya = 0.1
        lo(2).xo = 0.7
        lo(2).yo = 0.1
        lo(2).xa = 0.8
        lo(2).ya = 0.3
        lo(3).xo = 0.8
        lo(3).yo = 0.3
        lo(3).xa = 0.8
        lo(3).ya = 0.6
        lo(4).xo = 0.8
        lo(4).yo = 0.6
        lo(4).xa = 0.7
        lo(4).ya = 0.8
        lo(5).xo = 0.7
        lo(5).yo = 0.8
        lo(5).xa = 0.5
        lo(5).ya = 0.9
        lo(6).xo = 0.5
        lo(6).yo = 0.9
        lo(6).xa = 0.3
        lo(6).ya = 0.9
        lo(7).xo = 0.3
        lo(7).yo = 0.9
        lo(7).xa = 0.1
        lo(7).ya = 0.8
        lo(8).xo = 0.1
        lo(8).yo = 0.8
        lo(8).xa = 0
        lo(8).ya = 0.6
        lo(9).xo = 0
        lo(9).yo = 0.6
        lo(9).xa = 0
        lo(9).ya = 0.3
        lo(10).xo = 0
        lo(10).yo = 0.3
        lo(10).xa = 0.1
        lo(10).ya = 0.1
        lo(11).xo = 0.1
        lo(11).yo = 0.1
        lo(11).xa = 0.3
        lo(11).ya = 0
        'lettre p
        lp(0).xo = 0
        lp(0).yo = 0
        lp(0).xa = 0.7
        lp(0).ya = 0
        lp(1).xo = 0.7
        lp(1).yo = 0
        lp(1).xa = 0.8
        lp(1).ya = 0.1
        lp(2).xo = 0.8
        lp(2).yo = 0.1
        lp(2).xa = 0.8
        lp(2).ya = 0.3
        lp(3).xo = 0.8
        lp(3).yo = 0.3
        lp(3).xa = 0.7
        lp(3).ya = 0.4
        lp(4).xo = 0.7
        lp(4).yo = 0.4
        lp(4).xa = 0
        lp(4).ya = 0.4
        lp(5).xo = 0
        lp(5).yo = 0
        lp(5).xa = 0
        lp(5).ya = 0.9
        'lettre q
        lq(0).xo = 0.3
        lq(0).yo = 0
        lq(0).xa = 0.5
        lq(0).ya = 0
        lq(1).xo = 0.5
        lq(1).yo = 0
        lq(1).xa = 0.7
        lq(1).ya = 0.1
        lq(2).xo = 0.7
        lq(2).yo = 0.1
        lq(2).xa = 0.8
        lq(2).ya = 0.3
        lq(3).xo = 0.8
        lq(3).yo = 0.3
        lq(3).xa = 0.8
        lq(3).ya = 0.6
        lq(4).xo = 0.8
        lq(4).yo = 0.6
        lq(4).xa = 0.7
        lq(4).ya = 0.8
        lq(5).xo = 0.7
        lq(5).yo = 0.8
        lq(5).xa = 0.5
        lq(5).ya = 0.9
        lq(6).xo = 0.5
        lq(6).yo = 0.9
        lq(6).xa = 0.3
        lq(6).ya = 0.9
        lq(7).xo = 0.3
        lq(7).yo = 0.9
        lq(7).xa = 0.1
        lq(7).ya = 0.8
        lq(8).xo = 0.1
        lq(8).yo = 0.8
        lq(8).xa = 0
        lq(8).ya = 0.6
        lq(9).xo = 0
        lq(9).yo = 0.6
        lq(9).xa = 0
        lq(9).ya = 0.3
        lq(10).xo = 0
        lq(10).yo = 0.3
        lq(10).xa = 0.1
        lq(10).ya = 0.1
        lq(11).xo = 0.1
        lq(11).yo = 0.1
        lq(11).xa = 0.3
        lq(11).ya = 0
        ' The thirteenth stroke is the tail of Q, from (0.5, 0.6) to the bottom-right corner (0.8,
        ' 0.9). The first twelve strokes match the O.
        lq(12).xo = 0.5
        lq(12).yo = 0.6
        lq(12).xa = 0.8
        lq(12).ya = 0.9
        'lettre r
        lr(0).xo = 0
        lr(0).yo = 0
        lr(0).xa = 0.7
        lr(0).ya = 0
        lr(1).xo = 0.7
        lr(1).yo = 0
        lr(1).xa = 0.8
        lr(1).ya = 0.1
        lr(2).xo = 0.8
        lr(2).yo = 0.1
        lr(2).xa = 0.8
        lr(2).ya = 0.3
        lr(3).xo = 0.8
        lr(3).yo = 0.3
        lr(3).xa = 0.7
        lr(3).ya = 0.4
        lr(4).xo = 0.7
        lr(4).yo = 0.4
        lr(4).xa = 0
        lr(4).ya = 0.4
        lr(5).xo = 0
        lr(5).yo = 0
        lr(5).xa = 0
        lr(5).ya = 0.9
        ' R reuses the six strokes of P and adds a leg from (0.5, 0.4) to (0.8, 0.9).
        lr(6).xo = 0.5
        lr(6).yo = 0.4
        lr(6).xa = 0.8
        lr(6).ya = 0.9
        'lettre s
        ls(0).xo = 0.8
        ls(0).yo = 0.1
        ls(0).xa = 0.7
        ls(0).ya = 0
        ls(1).xo = 0.7
        ls(1).yo = 0
        ls(1).xa = 0.1
        ls(1).ya = 0
        ls(2).xo = 0.1
        ls(2).yo = 0
        ls(2).xa = 0
        ls(2).ya = 0.1
        ls(3).xo = 0
        ls(3).yo = 0.1
        ls(3).xa = 0
        ls(3).ya = 0.3
        ls(4).xo = 0
        ls(4).yo = 0.3
        ls(4).xa = 0.1
        ls(4).ya = 0.4
        ls(5).xo = 0.1
        ls(5).yo = 0.4
        ls(5).xa = 0.7
        ls(5).ya = 0.4
        ls(6).xo = 0.7
        ls(6).yo = 0.4
        ls(6).xa = 0.8
        ls(6).ya = 0.5
        ls(7).xo = 0.8
        ls(7).yo = 0.5
        ls(7).xa = 0.8
        ls(7).ya = 0.8
        ls(8).xo = 0.8
        ls(8).yo = 0.8
        ls(8).xa = 0.7
        ls(8).ya = 0.9
        ls(9).xo = 0.7
        ls(9).yo = 0.9
        ls(9).xa = 0.1
        ls(9).ya = 0.9
        ls(10).xo = 0.1
        ls(10).yo = 0.9
        ls(10).xa = 0
        ls(10).ya = 0.8
        'lettre t
        lt(0).xo = 0
        lt(0).yo = 0
        lt(0).xa = 0.8
        lt(0).ya = 0
        lt(1).xo = 0.4
        lt(1).yo = 0
        lt(1).xa = 0.4
        lt(1).ya = 0.9
        'lettre u
        lu(0).xo = 0
        lu(0).yo = 0
        lu(0).xa = 0
        lu(0).ya = 0.6
        lu(1).xo = 0
        lu(1).yo = 0.6
        lu(1).xa = 0.1
        lu(1).ya = 0.8
        lu(2).xo = 0.1
        lu(2).yo = 0.8
        lu(2).xa = 0.3
        lu(2).ya = 0.9
        lu(3).xo = 0.3
        lu(3).yo = 0.9
        lu(3).xa = 0.5
        lu(3).ya = 0.9
        lu(4).xo = 0.5
        lu(4).yo = 0.9
        lu(4).xa = 0.7
        lu(4).ya = 0.8
        lu(5).xo = 0.7
        lu(5).yo = 0.8
        lu(5).xa = 0.8
        lu(5).ya = 0.6
        lu(6).xo = 0.8
        lu(6).yo = 0.6
        lu(6).xa = 0.8
        lu(6).ya = 0
        'lettre v
        lv(0).xo = 0
        lv(0).yo = 0
        lv(0).xa = 0.4
        lv(0).ya = 0.9
        lv(1).xo = 0.4
        lv(1).yo = 0.9
        lv(1).xa = 0.8
        lv(1).ya = 0
        'lettre w
        lw(0).xo = 0
        lw(0).yo = 0
        lw(0).xa = 0.2
        lw(0).ya = 0.9
        lw(1).xo = 0.2
        lw(1).yo = 0.9
        lw(1).xa = 0.4
        lw(1).ya = 0.5
        lw(2).xo = 0.4
        lw(2).yo = 0.5
        lw(2).xa = 0.6
        lw(2).ya = 0.9
        lw(3).xo = 0.6
        lw(3).yo = 0.9
        lw(3).xa = 0.8
        lw(3).ya = 0
        'lettre x
        lx(0).xo = 0
        lx(0).yo = 0
        lx(0).xa = 0.8
        lx(0).ya = 0.9
        lx(1).xo = 0
        lx(1).yo = 0.9
        lx(1).xa = 0.8
        lx(1).ya = 0
        'lettre y
        ly(0).xo = 0
        ly(0).yo = 0
        ly(0).xa = 0.4
        ly(0).ya = 0.4
        ly(1).xo = 0.4
        ly(1).yo = 0.4
        ly(1).xa = 0.8
        ly(1).ya = 0
        ly(2).xo = 0.4
        ly(2).yo = 0.4
        ly(2).xa = 0.4
        ly(2).ya = 0.9
        'lettre z
        lz(0).xo = 0
        lz(0).yo = 0
        lz(0).xa = 0.8
        lz(0).ya = 0
        lz(1).xo = 0.8
        lz(1).yo = 0
        lz(1).xa = 0
        lz(1).ya = 0.9
        lz(2).xo = 0
        lz(2).yo = 0.9
        lz(2).xa = 0.8
        lz(2).ya = 0.9
        'chiffre 1
        l1(0).xo = 0.1
        ' Digits use the same cell. The 1 is a short slant into the top of a stem at x = 0.4, with
        ' a foot from 0.3 to 0.5 along the bottom.
        l1(0).yo = 0.3
        l1(0).xa = 0.4
        l1(0).ya = 0
        l1(1).xo = 0.4
        l1(1).yo = 0
        l1(1).xa = 0.4
        l1(1).ya = 0.9
        l1(2).xo = 0.3
        l1(2).yo = 0.9
        l1(2).xa = 0.5
        l1(2).ya = 0.9
        'chiffre 2
        l2(0).xo = 0
        l2(0).yo = 0.2
        l2(0).xa = 0.2
        l2(0).ya = 0
        l2(1).xo = 0.2
        l2(1).yo = 0
        l2(1).xa = 0.6
        l2(1).ya = 0
        l2(2).xo = 0.6
        l2(2).yo = 0
        l2(2).xa = 0.8
        l2(2).ya = 0.2
        l2(3).xo = 0.8
        l2(3).yo = 0.2
        l2(3).xa = 0.8
        l2(3).ya = 0.4
        l2(4).xo = 0.8
        l2(4).yo = 0.4
        l2(4).xa = 0
        l2(4).ya = 0.7
        l2(5).xo = 0
        l2(5).yo = 0.7
        l2(5).xa = 0
        l2(5).ya = 0.9
        l2(6).xo = 0
        l2(6).yo = 0.9
        l2(6).xa = 0.8
        l2(6).ya = 0.9
        'chiffre 3
        l3(0).xo = 0
        l3(0).yo = 0.1
        l3(0).xa = 0.1
        l3(0).ya = 0
        l3(1).xo = 0.1
        l3(1).yo = 0
        l3(1).xa = 0.7
        l3(1).ya = 0
        l3(2).xo = 0.7
        l3(2).yo = 0
        l3(2).xa = 0.8
        l3(2).ya = 0.1
        l3(3).xo = 0.8
        l3(3).yo = 0.1
        l3(3).xa = 0.8
        l3(3).ya = 0.3
        l3(4).xo = 0.8
        l3(4).yo = 0.3
        l3(4).xa = 0.7
        l3(4).ya = 0.4
        l3(5).xo = 0.7
        l3(5).yo = 0.4
        l3(5).xa = 0.3
        l3(5).ya = 0.4
        l3(6).xo = 0.7
        l3(6).yo = 0.4
        l3(6).xa = 0.8
        l3(6).ya = 0.5
        l3(7).xo = 0.8
        l3(7).yo = 0.5
        l3(7).xa = 0.8
        l3(7).ya = 0.8
        l3(8).xo = 0.8
        l3(8).yo = 0.8
        l3(8).xa = 0.7
        l3(8).ya = 0.9
        l3(9).xo = 0.7
        l3(9).yo = 0.9
        l3(9).xa = 0.1
        l3(9).ya = 0.9
        l3(10).xo = 0.1
        l3(10).yo = 0.9
        l3(10).xa = 0
        l3(10).ya = 0.8
        'chiffre 4
        l4(0).xo = 0.8
        l4(0).yo = 0.6
        l4(0).xa = 0
        l4(0).ya = 0.6
        l4(1).xo = 0
        l4(1).yo = 0.6
        l4(1).xa = 0.5
        l4(1).ya = 0
        l4(2).xo = 0.5
        l4(2).yo = 0
        l4(2).xa = 0.5
        l4(2).ya = 0.9
        l4(3).xo = 0.4
        l4(3).yo = 0.9
        l4(3).xa = 0.6
        l4(3).ya = 0.9
        'chiffre 5
        l5(0).xo = 0.8
        l5(0).yo = 0
        l5(0).xa = 0.1
        l5(0).ya = 0
        l5(1).xo = 0.1
        l5(1).yo = 0
        l5(1).xa = 0.1
        l5(1).ya = 0.4
        l5(2).xo = 0.1
        l5(2).yo = 0.4
        l5(2).xa = 0.6
        l5(2).ya = 0.4
        l5(3).xo = 0.6
        l5(3).yo = 0.4
        l5(3).xa = 0.8
        l5(3).ya = 0.6
        l5(4).xo = 0.8
        l5(4).yo = 0.6
        l5(4).xa = 0.8
        l5(4).ya = 0.7
        l5(5).xo = 0.8
        l5(5).yo = 0.7
        l5(5).xa = 0.6
        l5(5).ya = 0.9
        l5(6).xo = 0.6
        l5(6).yo = 0.9
        l5(6).xa = 0.1
        l5(6).ya = 0.9
        l5(7).xo = 0.1
        l5(7).yo = 0.9
        l5(7).xa = 0
        l5(7).ya = 0.8
        'chiffre 6
        l6(0).xo = 0.7
        l6(0).yo = 0
        l6(0).xa = 0.2
        l6(0).ya = 0
        l6(1).xo = 0.2
        l6(1).yo = 0
        l6(1).xa = 0
        l6(1).ya = 0.2
        l6(2).xo = 0
        l6(2).yo = 0.2
        l6(2).xa = 0
        l6(2).ya = 0.7
        l6(3).xo = 0
        l6(3).yo = 0.7
        l6(3).xa = 0.2
        l6(3).ya = 0.9
        l6(4).xo = 0.2
        l6(4).yo = 0.9
        l6(4).xa = 0.6
        l6(4).ya = 0.9
        l6(5).xo = 0.6
        l6(5).yo = 0.9
        l6(5).xa = 0.8
        l6(5).ya = 0.7
        l6(6).xo = 0.8
        l6(6).yo = 0.7
        l6(6).xa = 0.8
        l6(6).ya = 0.6
        l6(7).xo = 0.8
        l6(7).yo = 0.6
        l6(7).xa = 0.6
        l6(7).ya = 0.4
        l6(8).xo = 0.6
        l6(8).yo = 0.4
        l6(8).xa = 0.2
        l6(8).ya = 0.4
        l6(9).xo = 0.2
        l6(9).yo = 0.4
        l6(9).xa = 0
        l6(9).ya = 0.6
        'chiffre 7
        l7(0).xo = 0
        l7(0).yo = 0.1
        l7(0).xa = 0.1
        l7(0).ya = 0
        l7(1).xo = 0.1
        l7(1).yo = 0
        l7(1).xa = 0.8
        l7(1).ya = 0
        l7(2).xo = 0.8
        l7(2).yo = 0
        l7(2).xa = 0.8
        l7(2).ya = 0.1
        l7(3).xo = 0.8
        l7(3).yo = 0.1
        l7(3).xa = 0.3
        l7(3).ya = 0.8
        l7(4).xo = 0.3
        l7(4).yo = 0.8
        l7(4).xa = 0.3
        l7(4).ya = 0.9
        'chiffre 8
        l8(0).xo = 0.1
        l8(0).yo = 0
        l8(0).xa = 0.7
        l8(0).ya = 0
        l8(1).xo = 0.7
        l8(1).yo = 0
        l8(1).xa = 0.8
        l8(1).ya = 0.1
        l8(2).xo = 0.8
        l8(2).yo = 0.1
        l8(2).xa = 0.8
        l8(2).ya = 0.3
        l8(3).xo = 0.8
        l8(3).yo = 0.3
        l8(3).xa = 0.6
        l8(3).ya = 0.4
        l8(4).xo = 0.6
        l8(4).yo = 0.4
        l8(4).xa = 0.8
        l8(4).ya = 0.5
        l8(5).xo = 0.8
        l8(5).yo = 0.5
        l8(5).xa = 0.8
        l8(5).ya = 0.8
        l8(6).xo = 0.8
        l8(6).yo = 0.8
        l8(6).xa = 0.7
        l8(6).ya = 0.9
        l8(7).xo = 0.7
        l8(7).yo = 0.9
        l8(7).xa = 0.1
        l8(7).ya = 0.9
        l8(8).xo = 0.1
        l8(8).yo = 0.9
        l8(8).xa = 0
        l8(8).ya = 0.8
        l8(9).xo = 0
        l8(9).yo = 0.8
        l8(9).xa = 0
        l8(9).ya = 0.5
        l8(10).xo = 0
        l8(10).yo = 0.5
        l8(10).xa = 0.2
        l8(10).ya = 0.4
        l8(11).xo = 0.2
        l8(11).yo = 0.4
        l8(11).xa = 0.6
        l8(11).ya = 0.4
        ' The 8 is one path except at stroke 12, which restarts at (0.2, 0.4), where stroke 11
        ' began, to draw the upper-left curve back to the top.
        l8(12).xo = 0.2
        l8(12).yo = 0.4
        l8(12).xa = 0
        l8(12).ya = 0.3
        l8(13).xo = 0
        l8(13).yo = 0.3
        l8(13).xa = 0
        l8(13).ya = 0.1
        l8(14).xo = 0
        l8(14).yo = 0.1
        l8(14).xa = 0.1
        l8(14).ya = 0
        'chiffre 9
        l9(0).xo = 0
        l9(0).yo = 0.8
        l9(0).xa = 0.1
        l9(0).ya = 0.9
        l9(1).xo = 0.1
        l9(1).yo = 0.9
        l9(1).xa = 0.6
        l9(1).ya = 0.9
        l9(2).xo = 0.6
        l9(2).yo = 0.9
        l9(2).xa = 0.8
        l9(2).ya = 0.7
        l9(3).xo = 0.8
        l9(3).yo = 0.7
        l9(3).xa = 0.8
        l9(3).ya = 0.2
        l9(4).xo = 0.8
        l9(4).yo = 0.2
        l9(4).xa = 0.6
        l9(4).ya = 0
        l9(5).xo = 0.6
        l9(5).yo = 0
        l9(5).xa = 0.2
        l9(5).ya = 0
        l9(6).xo = 0.2
        l9(6).yo = 0
        l9(6).xa = 0
        l9(6).ya = 0.2
        l9(7).xo = 0
        l9(7).yo = 0.2
        l9(7).xa = 0
        l9(7).ya = 0.3
        l9(8).xo = 0
        l9(8).yo = 0.3
        l9(8).xa = 0.2
        l9(8).ya = 0.5
        l9(9).xo = 0.2
        l9(9).yo = 0.5
        l9(9).xa = 0.6
        l9(9).ya = 0.5
        l9(10).xo = 0.6
        l9(10).yo = 0.5
        l9(10).xa = 0.8
        l9(10).ya = 0.3
        'chiffre 0
        l0(0).xo = 0.2
        l0(0).yo = 0
        l0(0).xa = 0.6
        l0(0).ya = 0
        l0(1).xo = 0.6
        l0(1).yo = 0
        l0(1).xa = 0.8
        l0(1).ya = 0.2
        l0(2).xo = 0.8
        l0(2).yo = 0.2
        l0(2).xa = 0.8
        l0(2).ya = 0.7
        l0(3).xo = 0.8
        l0(3).yo = 0.7
        l0(3).xa = 0.6
        l0(3).ya = 0.9
        l0(4).xo = 0.6
        l0(4).yo = 0.9
        l0(4).xa = 0.2
        l0(4).ya = 0.9
        l0(5).xo = 0.2
        l0(5).yo = 0.9
        l0(5).xa = 0
        l0(5).ya = 0.7
        l0(6).xo = 0
        l0(6).yo = 0.7
        l0(6).xa = 0
        l0(6).ya = 0.2
        l0(7).xo = 0
        l0(7).yo = 0.2
        l0(7).xa = 0.2
        l0(7).ya = 0
        'parenthese G
        lParG(0).xo = 0.6
        lParG(0).yo = 0
        lParG(0).xa = 0.4
        lParG(0).ya = 0.1
        lParG(1).xo = 0.4
        lParG(1).yo = 0.1
        lParG(1).xa = 0.3
        lParG(1).ya = 0.3
        lParG(2).xo = 0.3
        lParG(2).yo = 0.3
        lParG(2).xa = 0.3
        lParG(2).ya = 0.6
        lParG(3).xo = 0.3
        lParG(3).yo = 0.6
        lParG(3).xa = 0.4
        lParG(3).ya = 0.8
        lParG(4).xo = 0.4
        lParG(4).yo = 0.8
        lParG(4).xa = 0.6
        lParG(4).ya = 0.9
        'parenthese D
        lParD(0).xo = 0.2
        lParD(0).yo = 0
        lParD(0).xa = 0.4
        lParD(0).ya = 0.1
        lParD(1).xo = 0.4
        lParD(1).yo = 0.1
        lParD(1).xa = 0.5
        lParD(1).ya = 0.3
        lParD(2).xo = 0.5
        lParD(2).yo = 0.3
        lParD(2).xa = 0.5
        lParD(2).ya = 0.6
        lParD(3).xo = 0.5
        lParD(3).yo = 0.6
        lParD(3).xa = 0.4
        lParD(3).ya = 0.8
        lParD(4).xo = 0.4
        lParD(4).yo = 0.8
        lParD(4).xa = 0.2
        lParD(4).ya = 0.9
        'egal
        lEgal(0).xo = 0.1
        lEgal(0).yo = 0.3
        lEgal(0).xa = 0.7
        lEgal(0).ya = 0.3
        lEgal(1).xo = 0.1
        lEgal(1).yo = 0.6
        lEgal(1).xa = 0.7
        lEgal(1).ya = 0.6
        'plus
        lPlus(0).xo = 0
        ' Symbols sit in the same cell. Plus and minus share the horizontal stroke at y = 0.4, and
        ' the multiplication sign repeats the plus and adds two diagonals.
        lPlus(0).yo = 0.4
        lPlus(0).xa = 0.8
        lPlus(0).ya = 0.4
        lPlus(1).xo = 0.4
        lPlus(1).yo = 0
        lPlus(1).xa = 0.4
        lPlus(1).ya = 0.8
        'moins
        lMoins(0).xo = 0
        lMoins(0).yo = 0.4
        lMoins(0).xa = 0.8
        lMoins(0).ya = 0.4
        'multiplication
        lMult(0).xo = 0
        lMult(0).yo = 0.4
        lMult(0).xa = 0.8
        lMult(0).ya = 0.4
        lMult(1).xo = 0.4
        lMult(1).yo = 0
        lMult(1).xa = 0.4
        lMult(1).ya = 0.8
        lMult(2).xo = 0.1
        lMult(2).yo = 0.1
        lMult(2).xa = 0.7
        lMult(2).ya = 0.7
        lMult(3).xo = 0.1
        lMult(3).yo = 0.7
        lMult(3).xa = 0.7
        lMult(3).ya = 0.1
        'division
        lDiv(0).xo = 0
        lDiv(0).yo = 0.9
        lDiv(0).xa = 0.8
        lDiv(0).ya = 0
        'virgule
        lVirg(0).xo = 0.4
        ' The comma is one short diagonal near the bottom. The semicolon repeats it and adds two
        ' horizontal strokes only 0.1 long, at y = 0.4 and 0.5, which the round caps turn into a
        ' dot.
        lVirg(0).yo = 0.7
        lVirg(0).xa = 0.2
        lVirg(0).ya = 0.9
        'point virgule
        lPVirg(0).xo = 0.4
        lPVirg(0).yo = 0.7
        lPVirg(0).xa = 0.2
        lPVirg(0).ya = 0.9
        lPVirg(1).xo = 0.3
        lPVirg(1).yo = 0.4
        lPVirg(1).xa = 0.4
        lPVirg(1).ya = 0.4
        lPVirg(2).xo = 0.3
        lPVirg(2).yo = 0.5
        lPVirg(2).xa = 0.4
        lPVirg(2).ya = 0.5
        'pourcent
        lPC(0).xo = 0.1
        ' The percent sign is a ring of eight strokes at the top left, the long diagonal of stroke
        ' 8, and a second ring of eight strokes at the bottom right.
        lPC(0).yo = 0
        lPC(0).xa = 0.2
        lPC(0).ya = 0
        lPC(1).xo = 0.2
        lPC(1).yo = 0
        lPC(1).xa = 0.3
        lPC(1).ya = 0.1
        lPC(2).xo = 0.3
        lPC(2).yo = 0.1
        lPC(2).xa = 0.3
        lPC(2).ya = 0.2
        lPC(3).xo = 0.3
        lPC(3).yo = 0.2
        lPC(3).xa = 0.2
        lPC(3).ya = 0.3
        lPC(4).xo = 0.2
        lPC(4).yo = 0.3
        lPC(4).xa = 0.1
        lPC(4).ya = 0.3
        lPC(5).xo = 0.1
        lPC(5).yo = 0.3
        lPC(5).xa = 0
        lPC(5).ya = 0.2
        lPC(6).xo = 0
        lPC(6).yo = 0.2
        lPC(6).xa = 0
        lPC(6).ya = 0.1
        lPC(7).xo = 0
        lPC(7).yo = 0.1
        lPC(7).xa = 0.1
        lPC(7).ya = 0
        lPC(8).xo = 0
        lPC(8).yo = 0.9
        lPC(8).xa = 0.8
        lPC(8).ya = 0
        lPC(9).xo = 0.6
        lPC(9).yo = 0.6
        lPC(9).xa = 0.7
        lPC(9).ya = 0.6
        lPC(10).xo = 0.7
        lPC(10).yo = 0.6
        lPC(10).xa = 0.8
        lPC(10).ya = 0.7
        lPC(11).xo = 0.8
        lPC(11).yo = 0.7
        lPC(11).xa = 0.8
        lPC(11).ya = 0.8
        lPC(12).xo = 0.8
        lPC(12).yo = 0.8
        lPC(12).xa = 0.7
        lPC(12).ya = 0.9
        lPC(13).xo = 0.7
        lPC(13).yo = 0.9
        lPC(13).xa = 0.6
        lPC(13).ya = 0.9
        lPC(14).xo = 0.6
        lPC(14).yo = 0.9
        lPC(14).xa = 0.5
        lPC(14).ya = 0.8
        lPC(15).xo = 0.5
        lPC(15).yo = 0.8
        lPC(15).xa = 0.5
        lPC(15).ya = 0.7
        lPC(16).xo = 0.5
        lPC(16).yo = 0.7
        lPC(16).xa = 0.6
        lPC(16).ya = 0.6
        'points d'exclamation
        lPEX(0).xo = 0.4
        ' The dot of the exclamation mark, like those of the colon and the full stop, is a stroke
        ' only 0.1 long that the round pen caps fill into a spot.
        lPEX(0).yo = 0
        lPEX(0).xa = 0.4
        lPEX(0).ya = 0.6
        lPEX(1).xo = 0.4
        lPEX(1).yo = 0.8
        lPEX(1).xa = 0.4
        lPEX(1).ya = 0.9
        'deux points
        l2P(0).xo = 0.4
        l2P(0).yo = 0.2
        l2P(0).xa = 0.4
        l2P(0).ya = 0.3
        l2P(1).xo = 0.4
        l2P(1).yo = 0.5
        l2P(1).xa = 0.4
        l2P(1).ya = 0.6
        'superieur
        lSup(0).xo = 0.1
        lSup(0).yo = 0.1
        lSup(0).xa = 0.8
        lSup(0).ya = 0.4
        lSup(1).xo = 0.8
        lSup(1).yo = 0.4
        lSup(1).xa = 0.1
        lSup(1).ya = 0.7
        'inferieur
        lInf(0).xo = 0.7
        lInf(0).yo = 0.1
        lInf(0).xa = 0
        lInf(0).ya = 0.4
        lInf(1).xo = 0
        lInf(1).yo = 0.4
        lInf(1).xa = 0.7
        lInf(1).ya = 0.7
        'double cote
        lDcote(0).xo = 0.3
        lDcote(0).yo = 0
        lDcote(0).xa = 0.3
        lDcote(0).ya = 0.1
        lDcote(1).xo = 0.5
        lDcote(1).yo = 0
        lDcote(1).xa = 0.5
        lDcote(1).ya = 0.1
        'apostrophe
        lApo(0).xo = 0.4
        lApo(0).yo = 0
        lApo(0).xa = 0.3
        lApo(0).ya = 0.2
        'micro
        lµ(0).xo = 0
        lµ(0).yo = 0
        lµ(0).xa = 0
        lµ(0).ya = 0.9
        lµ(1).xo = 0
        lµ(1).yo = 0.3
        lµ(1).xa = 0.2
        lµ(1).ya = 0.5
        lµ(2).xo = 0.2
        lµ(2).yo = 0.5
        lµ(2).xa = 0.4
        lµ(2).ya = 0.5
        lµ(3).xo = 0.4
        lµ(3).yo = 0.5
        lµ(3).xa = 0.6
        lµ(3).ya = 0.3
        lµ(4).xo = 0.6
        lµ(4).yo = 0.5
        lµ(4).xa = 0.6
        lµ(4).ya = 0
        'est et commercial
        leti(0).xo = 0.8
        ' The ampersand is one continuous path of eleven strokes, from the bottom-right corner up
        ' into the top loop and back down to (0.8, 0.6).
        leti(0).yo = 0.9
        leti(0).xa = 0.2
        leti(0).ya = 0.2
        leti(1).xo = 0.2
        leti(1).yo = 0.2
        leti(1).xa = 0.2
        leti(1).ya = 0.1
        leti(2).xo = 0.2
        leti(2).yo = 0.1
        leti(2).xa = 0.3
        leti(2).ya = 0
        leti(3).xo = 0.3
        leti(3).yo = 0
        leti(3).xa = 0.5
        leti(3).ya = 0
        leti(4).xo = 0.5
        leti(4).yo = 0
        leti(4).xa = 0.6
        leti(4).ya = 0.1
        leti(5).xo = 0.6
        leti(5).yo = 0.1
        leti(5).xa = 0.6
        leti(5).ya = 0.2
        leti(6).xo = 0.6
        leti(6).yo = 0.2
        leti(6).xa = 0.1
        leti(6).ya = 0.6
        leti(7).xo = 0.1
        leti(7).yo = 0.6
        leti(7).xa = 0.1
        leti(7).ya = 0.8
        leti(8).xo = 0.1
        leti(8).yo = 0.8
        leti(8).xa = 0.2
        leti(8).ya = 0.9
        leti(9).xo = 0.2
        leti(9).yo = 0.9
        leti(9).xa = 0.5
        leti(9).ya = 0.9
        leti(10).xo = 0.5
        leti(10).yo = 0.9
        leti(10).xa = 0.8
        leti(10).ya = 0.6
        'diese
        ldiese(0).xo = 0
        ldiese(0).yo = 0.3
        ldiese(0).xa = 0.8
        ldiese(0).ya = 0.3
        ldiese(1).xo = 0
        ldiese(1).yo = 0.6
        ldiese(1).xa = 0.8
        ldiese(1).ya = 0.6
        ldiese(2).xo = 0.3
        ldiese(2).yo = 0.1
        ldiese(2).xa = 0.1
        ldiese(2).ya = 0.8
        ldiese(3).xo = 0.6
        ldiese(3).yo = 0.1
        ldiese(3).xa = 0.4
        ldiese(3).ya = 0.8
        'euro
        leuro(0).xo = 0.8
        leuro(0).yo = 0.1
        leuro(0).xa = 0.7
        leuro(0).ya = 0
        leuro(1).xo = 0.7
        leuro(1).yo = 0
        leuro(1).xa = 0.3
        leuro(1).ya = 0
        leuro(2).xo = 0.3
        leuro(2).yo = 0
        leuro(2).xa = 0.1
        leuro(2).ya = 0.2
        leuro(3).xo = 0.1
        leuro(3).yo = 0.2
        leuro(3).xa = 0.1
        leuro(3).ya = 0.7
        leuro(4).xo = 0.1
        leuro(4).yo = 0.7
        leuro(4).xa = 0.3
        leuro(4).ya = 0.9
        leuro(5).xo = 0.3
        leuro(5).yo = 0.9
        leuro(5).xa = 0.7
        leuro(5).ya = 0.9
        leuro(6).xo = 0.7
        leuro(6).yo = 0.9
        leuro(6).xa = 0.8
        leuro(6).ya = 0.8
        leuro(7).xo = 0
        leuro(7).yo = 0.3
        leuro(7).xa = 0.6
        leuro(7).ya = 0.3
        leuro(8).xo = 0
        leuro(8).yo = 0.6
        leuro(8).xa = 0.5
        leuro(8).ya = 0.6
        'arobas
        larobas(0).xo = 0.5
        ' The at sign is one continuous path of fourteen strokes: an inner loop first, then the
        ' outer curve ending at (0.5, 0.8).
        larobas(0).yo = 0.6
        larobas(0).xa = 0.5
        larobas(0).ya = 0.2
        larobas(1).xo = 0.5
        larobas(1).yo = 0.2
        larobas(1).xa = 0.3
        larobas(1).ya = 0.2
        larobas(2).xo = 0.3
        larobas(2).yo = 0.2
        larobas(2).xa = 0.2
        larobas(2).ya = 0.3
        larobas(3).xo = 0.2
        larobas(3).yo = 0.3
        larobas(3).xa = 0.2
        larobas(3).ya = 0.5
        larobas(4).xo = 0.2
        larobas(4).yo = 0.5
        larobas(4).xa = 0.3
        larobas(4).ya = 0.6
        larobas(5).xo = 0.3
        larobas(5).yo = 0.6
        larobas(5).xa = 0.6
        larobas(5).ya = 0.6
        larobas(6).xo = 0.6
        larobas(6).yo = 0.6
        larobas(6).xa = 0.7
        larobas(6).ya = 0.5
        larobas(7).xo = 0.7
        larobas(7).yo = 0.5
        larobas(7).xa = 0.7
        larobas(7).ya = 0.1
        larobas(8).xo = 0.7
        larobas(8).yo = 0.1
        larobas(8).xa = 0.6
        larobas(8).ya = 0
        larobas(9).xo = 0.6
        larobas(9).yo = 0
        larobas(9).xa = 0.2
        larobas(9).ya = 0
        larobas(10).xo = 0.2
        larobas(10).yo = 0
        larobas(10).xa = 0
        larobas(10).ya = 0.2
        larobas(11).xo = 0
        larobas(11).yo = 0.2
        larobas(11).xa = 0
        larobas(11).ya = 0.6
        larobas(12).xo = 0
        larobas(12).yo = 0.6
        larobas(12).xa = 0.2
        larobas(12).ya = 0.8
        larobas(13).xo = 0.2
        larobas(13).yo = 0.8
        larobas(13).xa = 0.5
        larobas(13).ya = 0.8
        'point
        lpoint(0).xo = 0.4
        lpoint(0).yo = 0.9
        lpoint(0).xa = 0.4
        lpoint(0).ya = 0.8
        'circonflexe
        lecirc(0).xo = 0.8
        lecirc(0).yo = 0
        lecirc(0).xa = 0
        lecirc(0).ya = 0
        lecirc(1).xo = 0
        lecirc(1).yo = 0
        lecirc(1).xa = 0
        lecirc(1).ya = 0.9
        lecirc(2).xo = 0
        lecirc(2).yo = 0.9
        lecirc(2).xa = 0.8
        lecirc(2).ya = 0.9
        lecirc(3).xo = 0
        lecirc(3).yo = 0.4
        lecirc(3).xa = 0.5
        lecirc(3).ya = 0.4
        lecirc(4).xo = 0.2
        ' Accent strokes use negative y, so they are drawn above the top of the cell. With tp = 20
        ' at A0, the peak at y = -0.4 lands 8 pixels above the cursor line. The first four strokes
        ' copy the E.
        lecirc(4).yo = -0.2
        lecirc(4).xa = 0.4
        lecirc(4).ya = -0.4
        lecirc(5).xo = 0.4
        lecirc(5).yo = -0.4
        lecirc(5).xa = 0.6
        lecirc(5).ya = -0.2
        'e aigu
        leaigu(0).xo = 0.8
        leaigu(0).yo = 0
        leaigu(0).xa = 0
        leaigu(0).ya = 0
        leaigu(1).xo = 0
        leaigu(1).yo = 0
        leaigu(1).xa = 0
        leaigu(1).ya = 0.9
        leaigu(2).xo = 0
        leaigu(2).yo = 0.9
        leaigu(2).xa = 0.8
        leaigu(2).ya = 0.9
        leaigu(3).xo = 0
        leaigu(3).yo = 0.4
        leaigu(3).xa = 0.5
        leaigu(3).ya = 0.4
        leaigu(4).xo = 0.2
        ' The acute variant adds a single accent stroke as stroke 4. The grave variant below does
        ' the same, slanting the other way.
        leaigu(4).yo = -0.2
        leaigu(4).xa = 0.4
        leaigu(4).ya = -0.4
        'e grave
        legrave(0).xo = 0.8
        legrave(0).yo = 0
        legrave(0).xa = 0
        legrave(0).ya = 0
        legrave(1).xo = 0
        legrave(1).yo = 0
        legrave(1).xa = 0
        legrave(1).ya = 0.9
        legrave(2).xo = 0
        legrave(2).yo = 0.9
        legrave(2).xa = 0.8
        legrave(2).ya = 0.9
        legrave(3).xo = 0
        legrave(3).yo = 0.4
        legrave(3).xa = 0.5
        legrave(3).ya = 0.4
        legrave(4).xo = 0.4
        legrave(4).yo = -0.4
        legrave(4).xa = 0.6
        legrave(4).ya = -0.2
        'c cedille
        lccedille(0).xo = 0.8
        lccedille(0).yo = 0.2
        lccedille(0).xa = 0.6
        lccedille(0).ya = 0
        lccedille(1).xo = 0.6
        lccedille(1).yo = 0
        lccedille(1).xa = 0.2
        lccedille(1).ya = 0
        lccedille(2).xo = 0.2
        lccedille(2).yo = 0
        lccedille(2).xa = 0
        lccedille(2).ya = 0.2
        lccedille(3).xo = 0
        lccedille(3).yo = 0.2
        lccedille(3).xa = 0
        lccedille(3).ya = 0.7
        lccedille(4).xo = 0
        lccedille(4).yo = 0.7
        lccedille(4).xa = 0.2
        lccedille(4).ya = 0.9
        lccedille(5).xo = 0.2
        lccedille(5).yo = 0.9
        lccedille(5).xa = 0.6
        lccedille(5).ya = 0.9
        lccedille(6).xo = 0.6
        lccedille(6).yo = 0.9
        lccedille(6).xa = 0.8
        lccedille(6).ya = 0.7
        lccedille(7).xo = 0.4
        ' The cedilla is the only stroke that reaches below the cell, ending at y = 1.1. The first
        ' seven strokes are those of C.
        lccedille(7).yo = 0.9
        lccedille(7).xa = 0.3
        lccedille(7).ya = 1.1
        'o circonflexe
        locirc(0).xo = 0.3
        locirc(0).yo = 0
        locirc(0).xa = 0.5
        locirc(0).ya = 0
        locirc(1).xo = 0.5
        locirc(1).yo = 0
        locirc(1).xa = 0.7
        locirc(1).ya = 0.1
        locirc(2).xo = 0.7
        locirc(2).yo = 0.1
        locirc(2).xa = 0.8
        locirc(2).ya = 0.3
        locirc(3).xo = 0.8
        locirc(3).yo = 0.3
        locirc(3).xa = 0.8
        locirc(3).ya = 0.6
        locirc(4).xo = 0.8
        locirc(4).yo = 0.6
        locirc(4).xa = 0.7
        locirc(4).ya = 0.8
        locirc(5).xo = 0.7
        locirc(5).yo = 0.8
        locirc(5).xa = 0.5
        locirc(5).ya = 0.9
        locirc(6).xo = 0.5
        locirc(6).yo = 0.9
        locirc(6).xa = 0.3
        locirc(6).ya = 0.9
        locirc(7).xo = 0.3
        locirc(7).yo = 0.9
        locirc(7).xa = 0.1
        locirc(7).ya = 0.8
        locirc(8).xo = 0.1
        locirc(8).yo = 0.8
        locirc(8).xa = 0
        locirc(8).ya = 0.6
        locirc(9).xo = 0
        locirc(9).yo = 0.6
        locirc(9).xa = 0
        locirc(9).ya = 0.3
        locirc(10).xo = 0
        locirc(10).yo = 0.3
        locirc(10).xa = 0.1
        locirc(10).ya = 0.1
        locirc(11).xo = 0.1
        locirc(11).yo = 0.1
        locirc(11).xa = 0.3
        locirc(11).ya = 0
        locirc(12).xo = 0.2
        ' Strokes 12 and 13 repeat the two accent strokes of lecirc after the twelve O strokes.
        locirc(12).yo = -0.2
        locirc(12).xa = 0.4
        locirc(12).ya = -0.4
        locirc(13).xo = 0.4
        locirc(13).yo = -0.4
        locirc(13).xa = 0.6
        locirc(13).ya = -0.2

    End Sub

    ''' <summary>
    ''' The constructor runs InitPolice, so the stroke tables are filled before any method of the
    ''' new instance draws text.
    ''' </summary>
    Sub New()

        InitPolice() 'met les définitions en mm des polices de caractères

    End Sub

End Class
