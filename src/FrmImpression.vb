' Prints a circuit layout held in the shared Liste array onto one landscape page, letting the user
' pick a printer and the layers to output. The Shown handler fills the printer list, and the combo
' box keeps PrintDocument1's printer in step with it. The print button sets resolution,
' orientation and colour mode before Print raises PrintPage. PrintPage hands the page Graphics to
' Impression, which calls the layer routines in a fixed order. Each routine scans Liste, picks a
' colour from the colour/black option, and draws elements through shape helpers that convert
' millimetre coordinates to page units, while text is stroked from segment glyph tables using a
' cursor passed by reference.
Option Explicit On

'méthode utilisée pour l'impression : on dessine dans la page
Imports System.Drawing.Printing
Public Class FrmImpression
    ''' <summary>
    ''' Colour used by the copper, pad, silkscreen and hole layers when black printing is chosen.
    ''' </summary>
    Private Noir As Color = Color.Black


    ''' <summary>
    ''' Fills ComboBox1 with each installed printer by index and preselects the document's current
    ''' printer; with no printer installed it warns and returns, leaving the list empty.
    ''' </summary>
    Private Sub FrmImpression_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim PrinterName As String
        Dim nbimp As Integer

        ' Count - 1 is the last valid index, so an empty printer collection yields -1; the loop
        ' would not run anyway, but the test gives the user a message instead.
        Dim DerniereImprimante As Integer = PrinterSettings.InstalledPrinters.Count - 1

        If DerniereImprimante = -1 Then
            MsgBox("Pas d'imprimante installée !")
            Exit Sub
        End If

        For nbimp = 0 To DerniereImprimante
            PrinterName = PrinterSettings.InstalledPrinters.Item(nbimp)
            ComboBox1.Items.Add(PrinterName)
        Next

        ' Shows the printer PrintDocument1 already targets, so printing works without the user
        ' touching the list.
        ComboBox1.Text = PrintDocument1.PrinterSettings.PrinterName

    End Sub



    Private Sub BTNImprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNImprimer.Click
        ' vérifie qu'une imprimante est disponible
        If PrintDocument1.PrinterSettings.IsValid = False Then
            MsgBox("Imprimante indisponible !")
            Exit Sub
        End If

        ' These settings are made on the default page settings before Print, so the PrintPage call
        ' receives them; drawing sizes come from page units, not device pixels, so the resolution
        ' does not scale the layout.
        PrintDocument1.DefaultPageSettings.PrinterResolution.X = 600
        PrintDocument1.DefaultPageSettings.PrinterResolution.Y = 600
        PrintDocument1.DefaultPageSettings.Landscape = True
        ' In black mode the page is requested monochrome, matching the Noir colour each layer
        ' routine picks when RBCouleur is unchecked.
        PrintDocument1.DefaultPageSettings.Color = RBCouleur.Checked

        ' Print raises PrintPage; since the handler never sets HasMorePages, the job has exactly
        ' one page.
        PrintDocument1.Print()

        Me.Close()

    End Sub
    ''' <summary>
    ''' Keeps PrintDocument1 pointed at whichever printer name is shown, so the validity check in
    ''' BTNImprimer_Click tests the user's choice.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        PrintDocument1.PrinterSettings.PrinterName = ComboBox1.Text
    End Sub


    Private Sub BTNAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNAnnuler.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' All drawing happens in Impression on the page's Graphics; with HasMorePages left false this
    ''' is the only page printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Impression(e.Graphics)
    End Sub
#Region "Impression Vecteur de l'image avec fonctions objets"
    ''' <summary>
    ''' Converts millimetres to hundredths of an inch, the default unit of a printing Graphics,
    ''' since dividing by 0.254 equals multiplying by 100/25.4. Example: 2.54 mm gives 10 units, 1
    ''' mm about 3.94.
    ''' </summary>
    Private Function LargeurTraitImprimante(ByVal largeurtrait As Single) As Single
        Return largeurtrait / 0.254F
    End Function
    ''' <summary>
    ''' Scales both coordinates with the same conversion, so positions keep their millimetre layout
    ''' relative to the page Graphics origin.
    ''' </summary>
    Private Function PointImprimante(ByVal millim As PointF) As PointF
        Dim Pt As New PointF

        Pt.X = LargeurTraitImprimante(millim.X)
        Pt.Y = LargeurTraitImprimante(millim.Y)
        Return Pt

    End Function
    ''' <summary>
    ''' Draws a track between two millimetre points with its width converted too; round caps make
    ''' segments that share an end point join without a gap.
    ''' </summary>
    Private Sub Piste(ByVal g As Graphics, ByVal mo As PointF, ByVal ma As PointF, ByVal LargeurTrait As Single, ByVal c As Color)
        Dim po As PointF
        Dim pa As PointF
        Dim Pen As Pen

        po = PointImprimante(mo)
        pa = PointImprimante(ma)

        Pen = New Pen(c, LargeurTraitImprimante(LargeurTrait))
        Pen.StartCap = Drawing2D.LineCap.Round
        Pen.EndCap = Drawing2D.LineCap.Round

        g.DrawLine(Pen, po.X, po.Y, pa.X, pa.Y)
        Pen.Dispose()
    End Sub
    ''' <summary>
    ''' Draws an outline circle centred on mo; the pen width comes from EpaisseurRond, defined
    ''' outside this class, converted from millimetres.
    ''' </summary>
    Private Sub rond(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)
        Dim Stylo As Pen
        Dim RayonI As Integer
        Dim po As PointF
        po = PointImprimante(mo)

        Stylo = New Pen(c, LargeurTraitImprimante(EpaisseurRond))

        ' The diameter is rounded to whole units and halved with integer division, e.g. a 1 mm
        ' radius gives 7.874, rounded to 8, and an offset of 4, so the bounding square stays
        ' centred on the point.
        RayonI = LargeurTraitImprimante(rayonmm) * 2
        Dim OffsetI As Integer = RayonI \ 2
        g.DrawEllipse(Stylo, po.X - OffsetI, po.Y - OffsetI, RayonI, RayonI)
    End Sub
    ''' <summary>
    ''' Filled round pad centred on mo; rayonmm is a radius, doubled to give the ellipse size.
    ''' </summary>
    Private Sub PastilleR(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)
        Dim Diametre As Single
        Dim Offset As Single
        Dim po As PointF
        Dim pinceau As SolidBrush

        po = PointImprimante(mo)
        Diametre = LargeurTraitImprimante(rayonmm) * 2 'conversion du rayon en diamètre
        ' The backslash operator rounds the Single before halving: a 1 mm radius gives a diameter
        ' of 7.874, rounded to 8, so the offset is 4 and the disc sits about 0.06 units off exact
        ' centre.
        Offset = Diametre \ 2

        pinceau = New SolidBrush(c)
        g.FillEllipse(pinceau, po.X - Offset, po.Y - Offset, Diametre, Diametre)


    End Sub
    ''' <summary>
    ''' The oval's long axis follows Angle and it is twice as long as it is wide; an Angle outside
    ''' the four listed values draws nothing.
    ''' </summary>
    Private Sub PastilleO(ByVal g As Graphics, ByVal mo As PointF, ByVal Taille As Single, ByVal Angle As TypeAngle, ByVal c As Color)
        'Dessine une pastille ovale non inclinée
        Dim Td As Single 'diametre de la pastille
        Dim OffsetY As Integer

        Dim po As PointF
        Dim pinceau As SolidBrush

        ' Td is the pad width in page units, Taille being a half-width in millimetres. Example:
        ' Taille 0.8 mm gives Td ≈ 6.30 and OffsetY 3 after 3.15 is rounded to Integer.
        Td = LargeurTraitImprimante(Taille * 2)
        po = PointImprimante(mo)
        pinceau = New SolidBrush(c)

        OffsetY = Td / 2

        Select Case Angle
            Case TypeAngle.A0, TypeAngle.A180
                ' Starting Td left of the centre with a width of 2·Td centres the oval
                ' horizontally, while the integer OffsetY centres it vertically to within half a
                ' unit.
                g.FillEllipse(pinceau, po.X - Td, po.Y - OffsetY, Td * 2, Td)
            Case TypeAngle.A90, TypeAngle.A270
                g.FillEllipse(pinceau, po.X - OffsetY, po.Y - Td, Td, Td * 2)
        End Select

    End Sub
    Private Sub PastilleC(ByVal g As Graphics, ByVal mo As PointF, ByVal taille As Single, ByVal c As Color)
        Dim p1 As New PointF
        Dim p2 As New PointF

        Dim Pen As Pen
        Dim t As Single

        t = taille * 2
        Pen = New Pen(c, LargeurTraitImprimante(t))

        Pen.StartCap = Drawing2D.LineCap.Flat
        Pen.EndCap = Drawing2D.LineCap.Flat

        p1.X = mo.X - taille
        p1.Y = mo.Y

        p2.X = mo.X + taille
        p2.Y = mo.Y
        ' Points are offset in millimetres and converted afterwards, which matches converting
        ' first because the conversion is a pure scale.
        p1 = PointImprimante(p1)
        p2 = PointImprimante(p2)
        g.DrawLine(Pen, p1.X, p1.Y, p2.X, p2.Y)

    End Sub
    ''' <summary>
    ''' Rectangular pad as a flat-capped line: the pen is 2·taille wide and the line runs from -t to
    ''' +t, so the pad is 4·taille long by 2·taille wide, along X for 0°/180° and along Y for
    ''' 90°/270°.
    ''' </summary>
    Private Sub PastilleRect(ByVal g As Graphics, ByVal mo As PointF, ByVal taille As Single, ByVal Angle As TypeAngle, ByVal c As Color)
        Dim p1 As New PointF
        Dim p2 As New PointF
        Dim Pen As Pen
        Dim t As Single

        t = taille * 2
        Pen = New Pen(c, LargeurTraitImprimante(t))
        Pen.StartCap = Drawing2D.LineCap.Flat
        Pen.EndCap = Drawing2D.LineCap.Flat

        Select Case Angle
            Case TypeAngle.A0, TypeAngle.A180
                p1.X = mo.X - t
                p1.Y = mo.Y

                p2.X = mo.X + t
                p2.Y = mo.Y
            Case TypeAngle.A90, TypeAngle.A270
                p1.X = mo.X
                p1.Y = mo.Y - t

                p2.X = mo.X
                p2.Y = mo.Y + t

        End Select

        p1 = PointImprimante(p1)
        p2 = PointImprimante(p2)
        g.DrawLine(Pen, p1.X, p1.Y, p2.X, p2.Y)

    End Sub

    ''' <summary>
    ''' Drill hole as a white disc with an outline; ImpressionTrous runs after the copper and pad
    ''' passes, so the disc blanks out the copper beneath it.
    ''' </summary>
    Private Sub Trou(ByVal g As Graphics, ByVal mo As PointF, ByVal rayonmm As Single, ByVal c As Color)
        Dim c1 As PointF
        Dim Pen As Pen
        Dim Brosse As SolidBrush

        Dim Rayon As Single
        Dim Offset As Single

        Dim po As PointF
        po = PointImprimante(mo)

        ' A width of 1 is one page unit, a hundredth of an inch, whatever the hole size.
        Pen = New Pen(c, 1)

        ' Rayon holds the diameter in page units, as Diametre does in PastilleR.
        Rayon = LargeurTraitImprimante(rayonmm) * 2
        Brosse = New SolidBrush(Color.White)

        c1 = po
        ' Same rounding as PastilleR: for 0.4 mm, the diameter 3.15 rounds to 3, and 3 \ 2 gives
        ' 1.
        Offset = Rayon \ 2
        c1.X = po.X - Offset
        c1.Y = po.Y - Offset

        g.FillEllipse(Brosse, c1.X, c1.Y, Rayon, Rayon)
        g.DrawEllipse(Pen, c1.X, c1.Y, Rayon, Rayon)

        ' Optional crosshair on the centre; each arm reaches 1.5 × Offset from centre, about half
        ' a radius past the outline.
        If CBCroix.Checked Then
            Dim ixt As Single = Offset * 1.5
            g.DrawLine(Pen, po.X - ixt, po.Y, po.X + ixt, po.Y)
            g.DrawLine(Pen, po.X, po.Y - ixt, po.X, po.Y + ixt)
        End If
        Pen.Dispose()
        Brosse.Dispose()

    End Sub

    ''' <summary>
    ''' Draws an element's text as stroked glyphs starting near e.O; characters not listed in the
    ''' Select are skipped without moving the cursor.
    ''' </summary>
    Private Sub Texte(ByVal g As Graphics, ByVal e As StrucComposant, ByVal miroir As Boolean, ByVal c As Color) 'le font va dépendre de l'échelle
        Dim i As Integer
        Dim p As PointF
        Dim po As PointF
        Dim xcur As Single 'position du curseur d'écriture
        Dim ycur As Single

        If Len(e.Texte) = 0 Then Exit Sub
        ' DessinCaractere only flips each glyph within its own cell, so the character order is
        ' reversed too to make the whole string its mirror image.
        If miroir Then e.Texte = StrReverse(e.Texte)

        ' The start point is shifted 0.4 mm across the writing direction, its sign following the
        ' angle; any other Angle value leaves p at (0,0).
        Select Case e.Angle
            Case TypeAngle.A0
                p.X = e.O.X
                p.Y = e.O.Y + 0.4
            Case TypeAngle.A90
                p.X = e.O.X + 0.4
                p.Y = e.O.Y

            Case TypeAngle.A180
                p.X = e.O.X
                p.Y = e.O.Y - 0.4

            Case TypeAngle.A270
                p.X = e.O.X - 0.4
                p.Y = e.O.Y
        End Select
        po = PointImprimante(p)

        ' xcur and ycur are the writing cursor in page units; they are passed ByRef so each glyph
        ' or space moves them for the next character.
        xcur = po.X
        ycur = po.Y

        ' tp is the glyph height in page units; glyph segment coordinates are fractions of it and
        ' each character advances 1.1·tp.
        Dim tp As Single = LargeurTraitImprimante(e.Taille)


        Dim Car As String
        For i = 1 To Len(e.Texte)
            Car = Mid(e.Texte, i, 1)
            ' Uppercasing lets lowercase letters, accented ones included, reach the capital cases
            ' below.
            Car = UCase(Car)
            Select Case Car
                ' Chr(192) is drawn with the same glyph as A.
                Case "A", Chr(192)
                    DessinCaractere(g, tp, e.Angle, miroir, c, la, xcur, ycur)
                Case "B"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lb, xcur, ycur)
                Case "C"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lc, xcur, ycur)
                Case "D"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ld, xcur, ycur)
                Case "E"
                    DessinCaractere(g, tp, e.Angle, miroir, c, le, xcur, ycur)
                Case "F"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lf, xcur, ycur)
                Case "G"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lg, xcur, ycur)
                Case "H"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lh, xcur, ycur)
                Case "I"
                    DessinCaractere(g, tp, e.Angle, miroir, c, li, xcur, ycur)
                Case "J"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lj, xcur, ycur)
                Case "K"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lk, xcur, ycur)
                Case "L"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ll, xcur, ycur)
                Case "M"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lm, xcur, ycur)
                Case "N"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ln, xcur, ycur)
                Case "O"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lo, xcur, ycur)
                Case "P"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lp, xcur, ycur)
                Case "Q"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lq, xcur, ycur)
                Case "R"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lr, xcur, ycur)
                Case "S"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ls, xcur, ycur)
                Case "T"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lt, xcur, ycur)
                Case "U"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lu, xcur, ycur)
                Case "V"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lv, xcur, ycur)
                Case "W"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lw, xcur, ycur)
                Case "X"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lx, xcur, ycur)
                Case "Y"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ly, xcur, ycur)
                Case "Z"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lz, xcur, ycur)
                Case "0"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l0, xcur, ycur)
                Case "1"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l1, xcur, ycur)
                Case "2"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l2, xcur, ycur)
                Case "3"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l3, xcur, ycur)
                Case "4"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l4, xcur, ycur)
                Case "5"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l5, xcur, ycur)
                Case "6"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l6, xcur, ycur)
                Case "7"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l7, xcur, ycur)
                Case "8"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l8, xcur, ycur)
                Case "9"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l9, xcur, ycur)
                Case "("
                    DessinCaractere(g, tp, e.Angle, miroir, c, lParG, xcur, ycur)
                Case ")"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lParD, xcur, ycur)
                Case "="
                    DessinCaractere(g, tp, e.Angle, miroir, c, lEgal, xcur, ycur)
                Case "+"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lPlus, xcur, ycur)
                Case "-"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lMoins, xcur, ycur)
                Case "*"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lMult, xcur, ycur)
                Case "/"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lDiv, xcur, ycur)
                Case ","
                    DessinCaractere(g, tp, e.Angle, miroir, c, lVirg, xcur, ycur)
                Case ";"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lPVirg, xcur, ycur)
                Case "%"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lPC, xcur, ycur)
                Case "!"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lPEX, xcur, ycur)
                Case ":"
                    DessinCaractere(g, tp, e.Angle, miroir, c, l2P, xcur, ycur)
                Case ">"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lSup, xcur, ycur)
                Case "<"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lInf, xcur, ycur)
                Case """"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lDcote, xcur, ycur)
                Case "'"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lApo, xcur, ycur)
                Case "µ"
                    DessinCaractere(g, tp, e.Angle, miroir, c, lµ, xcur, ycur)
                Case "&"
                    DessinCaractere(g, tp, e.Angle, miroir, c, leti, xcur, ycur)
                ' A space draws nothing but advances the cursor by the same 1.1·tp as a glyph.
                Case " "
                    DessinEspace(g, tp, e.Angle, xcur, ycur)
                Case "#"
                    DessinCaractere(g, tp, e.Angle, miroir, c, ldiese, xcur, ycur)
                Case "€"
                    DessinCaractere(g, tp, e.Angle, miroir, c, leuro, xcur, ycur)
                Case "@"
                    DessinCaractere(g, tp, e.Angle, miroir, c, larobas, xcur, ycur)
                Case "."
                    DessinCaractere(g, tp, e.Angle, miroir, c, lpoint, xcur, ycur)
                Case Chr(202) ' Ê
                    DessinCaractere(g, tp, e.Angle, miroir, c, lecirc, xcur, ycur)
                Case Chr(201) ' É 
                    DessinCaractere(g, tp, e.Angle, miroir, c, leaigu, xcur, ycur)
                Case Chr(200) ' È 
                    DessinCaractere(g, tp, e.Angle, miroir, c, legrave, xcur, ycur)
                Case Chr(199) ' Ç
                    DessinCaractere(g, tp, e.Angle, miroir, c, lccedille, xcur, ycur)
                Case Chr(212) ' Ô
                    DessinCaractere(g, tp, e.Angle, miroir, c, locirc, xcur, ycur)


            End Select
        Next i

    End Sub

    ''' <summary>
    ''' Draws one glyph from its segment table and moves the cursor along the writing direction;
    ''' each segment (xo,yo)-(xa,ya) is scaled by tp and turned by swapping or negating axes per
    ''' angle.
    ''' </summary>
    Private Sub DessinCaractere(ByVal g As Graphics, ByVal tp As Single, ByVal angle As TypeAngle, ByVal miroir As Boolean, ByVal c As Color, ByVal caractere() As StrucCar, ByRef xcur As Single, ByRef ycur As Single)
        Dim i As Integer
        Dim Stylo As Pen
        Dim tr As Single

        ' Stroke width is a sixth of the glyph height, e.g. tp 10 gives about 1.67 units; the pen
        ' is created once with this width and used for every segment.
        tr = tp / 6

        Stylo = New Pen(c, tr)

        Stylo.StartCap = Drawing2D.LineCap.Round
        Stylo.EndCap = Drawing2D.LineCap.Round
        Dim xdep As Single
        Dim ydep As Single
        Dim xarr As Single
        Dim yarr As Single


        If miroir Then
            Select Case angle
                Case TypeAngle.A0

                    For i = 0 To UBound(caractere)
                        ydep = caractere(i).yo * tp + ycur
                        ' Each x is reflected across 0.4·tp within the cell, so xo 0 lands at
                        ' 0.8·tp and xo 0.8 at 0; the cursor still moves right afterwards.
                        xdep = (0.8 - caractere(i).xo) * tp + xcur
                        yarr = caractere(i).ya * tp + ycur
                        xarr = (0.8 - caractere(i).xa) * tp + xcur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i

                    xcur = xcur + 1.1 * tp

                Case TypeAngle.A90


                    ' The cursor moves before drawing because the glyph extends toward positive y
                    ' while the text progresses up: with ycur 100 and tp 10 the cursor becomes 89
                    ' and a glyph up to 0.8 wide fills 89 to 97.
                    ycur = ycur - 1.1 * tp
                    For i = 0 To UBound(caractere)
                        ' Glyph y becomes page x and glyph x runs down the page, the reverse of
                        ' the unmirrored 90° case.
                        xdep = caractere(i).yo * tp + xcur
                        ydep = caractere(i).xo * tp + ycur
                        xarr = caractere(i).ya * tp + xcur
                        yarr = caractere(i).xa * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i

                Case TypeAngle.A180


                    ' Same reasoning as the 90° case: the glyph extends to the right of the cursor
                    ' while the text progresses left, so the cursor is moved first.
                    xcur = xcur - 1.1 * tp
                    For i = 0 To UBound(caractere)
                        xdep = caractere(i).xo * tp + xcur
                        ydep = -caractere(i).yo * tp + ycur
                        xarr = caractere(i).xa * tp + xcur
                        yarr = -caractere(i).ya * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i


                Case TypeAngle.A270



                    ycur = ycur + 1.1 * tp
                    For i = 0 To UBound(caractere)
                        ' x is reflected across 0.45·tp and y across 0.4·tp, measured from the
                        ' cursor already moved down by 1.1·tp.
                        xdep = (0.9 - caractere(i).yo) * tp + xcur
                        ydep = (0.8 - caractere(i).xo) * tp + ycur
                        xarr = (0.9 - caractere(i).ya) * tp + xcur
                        yarr = (0.8 - caractere(i).xa) * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i

            End Select

        Else
            Select Case angle
                Case TypeAngle.A0

                    For i = 0 To UBound(caractere)
                        ' Glyph coordinates are used as they are, x right and y down; with tp 10
                        ' and cursor (100,50), a segment (0,0)-(0.8,1) runs from (100,50) to
                        ' (108,60), then the cursor moves to x 111.
                        xdep = caractere(i).xo * tp + xcur
                        ydep = caractere(i).yo * tp + ycur
                        xarr = caractere(i).xa * tp + xcur
                        yarr = caractere(i).ya * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i

                    xcur = xcur + 1.1 * tp

                Case TypeAngle.A90

                    For i = 0 To UBound(caractere)
                        ' Glyph x runs up the page (negative y) and glyph y runs right, so text
                        ' reads bottom to top and the cursor moves up after each glyph.
                        xdep = caractere(i).yo * tp + xcur
                        ydep = -caractere(i).xo * tp + ycur
                        xarr = caractere(i).ya * tp + xcur
                        yarr = -caractere(i).xa * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i
                    ycur = ycur - 1.1 * tp

                Case TypeAngle.A180

                    For i = 0 To UBound(caractere)
                        ' Both axes are negated, so the glyph is upside down and the cursor moves
                        ' left.
                        xdep = -caractere(i).xo * tp + xcur
                        ydep = -caractere(i).yo * tp + ycur
                        xarr = -caractere(i).xa * tp + xcur
                        yarr = -caractere(i).ya * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i
                    xcur = xcur - 1.1 * tp

                Case TypeAngle.A270

                    For i = 0 To UBound(caractere)
                        ' Glyph x runs down the page and glyph y runs left, so text reads top to
                        ' bottom.
                        xdep = -caractere(i).yo * tp + xcur
                        ydep = caractere(i).xo * tp + ycur
                        xarr = -caractere(i).ya * tp + xcur
                        yarr = caractere(i).xa * tp + ycur
                        If Not (xdep = xarr Or ydep = yarr) And tp < 40 Then tr = tr * 0.75
                        g.DrawLine(Stylo, xdep, ydep, xarr, yarr)
                    Next i
                    ycur = ycur + 1.1 * tp
            End Select
        End If
        Stylo.Dispose()

    End Sub
    ''' <summary>
    ''' Advances one character pitch in the same direction DessinCaractere moves for each angle, in
    ''' both mirror modes, since nothing is drawn.
    ''' </summary>
    Private Sub DessinEspace(ByVal g As Graphics, ByVal tp As Single, ByVal angle As TypeAngle, ByRef xcur As Single, ByRef ycur As Single)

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
    ''' Draws the checked layers in a fixed order (copper, pads, silkscreen, holes); each pass
    ''' paints over the earlier ones.
    ''' </summary>
    Private Sub Impression(ByVal g As Graphics)
        ' c stays the default Color when neither copper layer is checked, which skips the pad
        ' pass; with both checked, the component colour wins because it is assigned last.
        Dim c As Color = Nothing

        If CBSoudure.Checked Then ' Côté soudures
            ImpressionCoucheSoudure(g)
            c = CouleurSoudure
        End If

        If CBComposant.Checked Then ' Côté composants
            ImpressionCoucheComposant(g)
            c = CouleurComposant
        End If

        ' Pads are printed once, in the colour of the chosen copper layer, whatever layer each pad
        ' element belongs to.
        If c <> Nothing Then 'pastilles
            ImpressionPastilles(g, c)
        End If

        If CBSerig.Checked Then ' Sérigraphie
            ImpressionCoucheSerig(g)
        End If

        If CBPercage.Checked Then ' Percage
            ImpressionTrous(g)
        End If

    End Sub
    ''' <summary>
    ''' Draws the tracks and text of the component layer, with text unmirrored.
    ''' </summary>
    Private Sub ImpressionCoucheComposant(ByVal g As Graphics)
        Dim i As Integer
        Dim c As Color


        ' UBound of an empty Liste is -1, so nothing is drawn and no colour is chosen.
        If UBound(Liste) = -1 Then Exit Sub

        If RBCouleur.Checked Then
            c = CouleurComposant
        Else
            c = Noir
        End If

        ' Only Piste and texte elements of this layer are drawn; pads and holes have their own
        ' passes.
        For i = 0 To UBound(Liste)
            If Liste(i).Couche = TypeCouche.Comp Then
                Select Case Liste(i).Typ
                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, c)
                    Case TypeElement.texte
                        Texte(g, Liste(i), False, c)
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same as the component layer except it selects TypeCouche.Soud and passes True for miroir, so
    ''' its text prints reversed.
    ''' </summary>
    Private Sub ImpressionCoucheSoudure(ByVal g As Graphics)
        Dim i As Integer
        Dim c As Color


        If UBound(Liste) = -1 Then Exit Sub

        If RBCouleur.Checked Then
            c = CouleurSoudure
        Else
            c = Noir
        End If

        For i = 0 To UBound(Liste)
            If Liste(i).Couche = TypeCouche.Soud Then
                Select Case Liste(i).Typ
                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, c)
                    Case TypeElement.texte
                        Texte(g, Liste(i), True, c)
                End Select
            End If
        Next

    End Sub
    ''' <summary>
    ''' Silkscreen circles and lines are drawn first, in DarkGoldenrod in colour mode, and text
    ''' follows in a second pass.
    ''' </summary>
    Private Sub ImpressionCoucheSerig(ByVal g As Graphics)
        Dim i As Integer
        Dim c As Color

        If UBound(Liste) = -1 Then Exit Sub

        If RBCouleur.Checked Then
            c = Color.DarkGoldenrod
        Else
            c = Noir
        End If

        For i = 0 To UBound(Liste)
            If Liste(i).Couche = TypeCouche.Serig Then
                Select Case Liste(i).Typ
                    Case TypeElement.Rond
                        rond(g, Liste(i).O, Liste(i).Taille, c)
                    Case TypeElement.Piste
                        Piste(g, Liste(i).O, Liste(i).A, Liste(i).Taille, c)

                End Select
            End If
        Next

        'passage par un deuxième boucle pour s'assurer que les textes soient par-dessus les dessins
        For i = 0 To UBound(Liste)
            If Liste(i).Couche = TypeCouche.Serig Then
                Select Case Liste(i).Typ
                    Case TypeElement.texte
                        ' Silkscreen text is always black, even in colour mode, unlike the other
                        ' silkscreen shapes.
                        Texte(g, Liste(i), False, Color.Black)
                End Select
            End If
        Next


    End Sub
    ''' <summary>
    ''' Pads are selected by element type only, not by layer, and share one colour: c from
    ''' Impression, or Noir in black mode.
    ''' </summary>
    Private Sub ImpressionPastilles(ByVal g As Graphics, ByVal c As Color)
        Dim i As Integer

        Dim ctmp As Color


        If UBound(Liste) = -1 Then Exit Sub

        If RBCouleur.Checked Then
            ctmp = c
        Else
            ctmp = Noir
        End If

        For i = 0 To UBound(Liste)
            Select Case Liste(i).Typ
                Case TypeElement.PastilleR
                    PastilleR(g, Liste(i).O, Liste(i).Taille, ctmp)
                Case TypeElement.PastilleO
                    PastilleO(g, Liste(i).O, Liste(i).Taille, Liste(i).Angle, ctmp)
                Case TypeElement.PastilleC
                    PastilleC(g, Liste(i).O, Liste(i).Taille, ctmp)

                Case TypeElement.PastilleRect
                    PastilleRect(g, Liste(i).O, Liste(i).Taille, Liste(i).Angle, ctmp)
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Holes are selected by type only; with RBCouleur set, the outline and crosshair take
    ''' CouleurTrou, while the fill stays white in both modes.
    ''' </summary>
    Private Sub ImpressionTrous(ByVal g As Graphics)
        Dim i As Integer
        Dim c As Color

        If UBound(Liste) = -1 Then Exit Sub

        If RBCouleur.Checked Then
            c = CouleurTrou
        Else
            c = Noir
        End If

        For i = 0 To UBound(Liste)
            If Liste(i).Typ = TypeElement.Trou Then
                Trou(g, Liste(i).O, Liste(i).Taille, c)

            End If
        Next

    End Sub


#End Region

End Class
