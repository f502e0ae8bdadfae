''' <summary>
''' Writes one Gerber (RS-274X) photoplot file for a chosen layer from the shared element list
''' Liste. FichierGerber makes two passes over Liste. The first pass collects each distinct Taille
''' per element kind into the module-level Outils tables, numbers them as apertures from D10 upward
''' and writes their %AD definitions. The second pass emits the drawing commands, looking each
''' element's aperture back up in those tables by size. All output goes through file number 1, so
''' the printing helpers must only run while FichierGerber holds that file open, and text is stroked
''' from per-character StrucCar tables with a pen position carried by reference from one character
''' to the next.
''' </summary>
Module Gerber

   ''' <summary>
   ''' One aperture: a size taken from an element's Taille plus the D code assigned to it. Dcode90
   ''' is only filled for oval and rectangular pads, which need a second aperture with the axes
   ''' swapped.
   ''' </summary>
   Private Structure Outils
      Public Taille As Single
      Public Dcode0 As String
      Public Dcode90 As String
   End Structure

   ''' <summary>
   ''' Per-kind aperture tables, rebuilt on every FichierGerber call. Each holds one entry per
   ''' distinct Taille, in the order that size is first met in Liste.
   ''' </summary>
   Private Dpiste() As Outils
   Private DPastilleR() As Outils
   Private DPastilleC() As Outils
   Private DPastilleO() As Outils
   Private DPastilleRect() As Outils
   Private Dtexte() As Outils

   ''' <summary>
   ''' Exports the elements on face, plus those on the paired silkscreen layer value, to a file
   ''' named after Fichier.NomFichier with its last four characters dropped. For example "carte.abc"
   ''' gives "carte-Composant.gbr" for TypeCouche.Comp.
   ''' </summary>
   Public Sub FichierGerber(ByVal face As TypeCouche)


      ' An upper bound of 0 means Liste holds a single slot; in that case no file is created or
      ' overwritten.
      If UBound(Liste) = 0 Then
         Exit Sub
      End If

      Dim IndexDcode As Integer
      Dim dcode As String
      Dim dcodecercle As String

      Dim faceserigraphie As TypeCouche

      Dim nom As String = Left(Fichier.NomFichier, Len(Fichier.NomFichier) - 4)

      ' For Comp and Soud, elements on TypeCouche.CompSoud are exported as well, because the
      ' filter below accepts either layer value.
      Select Case face
         Case TypeCouche.Comp
            faceserigraphie = TypeCouche.CompSoud
            nom += "-Composant.gbr"
         Case TypeCouche.Soud
            faceserigraphie = TypeCouche.CompSoud
            nom += "-Soudure.gbr"
         Case TypeCouche.Serig
            faceserigraphie = CType(10, TypeCouche)
            nom += "-Serig.gbr"
      End Select

      'Création des descriptions des ouvertures (créée en fonction des tailles utilisées)
      ReDim Dpiste(-1)
      ' These resets to upper bound -1 leave every table empty, so sizes from a previous call do
      ' not carry over into this file's apertures.
      ReDim DPastilleR(-1)
      ReDim DPastilleC(-1)
      ReDim DPastilleO(-1)
      ReDim DPastilleRect(-1)
      ReDim Dtexte(-1)

      Dim existecercle As Boolean = False

      ' First pass. Only sizes are gathered here. Circles need no table because they all share one
      ' fixed aperture, so only their presence is noted.
      For i As Integer = 0 To UBound(Liste)
         If Liste(i).Couche = face Or Liste(i).Couche = faceserigraphie Then
            Select Case Liste(i).Typ
               Case TypeElement.Piste
                  CompareTaille(Dpiste, i)
               Case TypeElement.PastilleR
                  CompareTaille(DPastilleR, i)
               Case TypeElement.PastilleC
                  CompareTaille(DPastilleC, i)
               Case TypeElement.PastilleO
                  CompareTaille(DPastilleO, i)
               Case TypeElement.PastilleRect
                  CompareTaille(DPastilleRect, i)
               Case TypeElement.Rond
                  existecercle = True
               Case TypeElement.texte
                  CompareTaille(Dtexte, i)
            End Select
         End If
      Next

      ' D codes below 10 are reserved by the Gerber standard, so numbering starts at D10, and
      ' IndexDcode is advanced by reference through each assignment in turn. Example: two track
      ' sizes get D10 and D11, one round-pad size gets D12, one oval size gets D13 (0°) and D14
      ' (90°), a circle gets D15 and one text size gets D16.
      IndexDcode = 10
      AffectationDcode0(Dpiste, IndexDcode)
      AffectationDcode0(DPastilleR, IndexDcode)
      AffectationDcode0(DPastilleC, IndexDcode)
      AffectationDcode90(DPastilleO, IndexDcode)
      AffectationDcode90(DPastilleRect, IndexDcode)

      dcodecercle = ""
      If existecercle = True Then
         ' The circle code is taken after the pad codes and before the text codes, so text codes
         ' shift up by one whenever any circle exists.
         dcodecercle = "D" + LTrim(CStr(IndexDcode))
         IndexDcode += 1
      End If
      AffectationDcode0(Dtexte, IndexDcode)


      ' File 1 is created or truncated here. Every PrintLine below, including those in the
      ' helpers, writes to it.
      FileOpen(1, nom, OpenMode.Output)

      PrintLine(1, "G04 format : xxx.xxx unité : millimètre *")
      ' Leading zeros are omitted, coordinates are absolute, and there are three integer and three
      ' decimal digits. With MOMM, one coordinate unit is a thousandth of a millimetre, which is
      ' why XoYo and the other converters multiply by 1000.
      PrintLine(1, "%FSLAX33Y33*")
      PrintLine(1, "MOMM*")
      ' Zero offset, unit scale factor and positive image, so coordinates are taken exactly as
      ' written.
      PrintLine(1, "OFA0B0*")
      PrintLine(1, "SFA1B1*")
      PrintLine(1, "IPPOS*%")


      'Ecriture des ouvertures Pistes Pastilles Texte
      If UBound(Dpiste) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour les pistes *")
         For i As Integer = 0 To UBound(Dpiste)
            ' Track apertures are round, with a diameter equal to Taille itself, unlike the pads
            ' below.
            Dim to0 As String = V.Format3p3(Dpiste(i).Taille)
            PrintLine(1, "%AD" + Dpiste(i).Dcode0 + "C," + to0 + "*%")
         Next i
      End If

      If UBound(DPastilleR) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour les pastilles rondes *")
         For i As Integer = 0 To UBound(DPastilleR)
            ' A round pad's diameter is twice Taille, with a 0.2 mm round hole. For example,
            ' Taille 0.8 gives a 1.6 mm circle.
            Dim ta As String = V.Format3p3(DPastilleR(i).Taille * 2)
            PrintLine(1, "%AD" + DPastilleR(i).Dcode0 + "C," + ta + "X0.2*%")
         Next i
      End If

      If UBound(DPastilleC) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour les pastilles carrées *")
         For i As Integer = 0 To UBound(DPastilleC)
            Dim ta As String = V.Format3p3(DPastilleC(i).Taille * 2)
            ' A square pad has side 2*Taille in both directions, with the same 0.2 mm hole.
            PrintLine(1, "%AD" + DPastilleC(i).Dcode0 + "R," + ta + "X" + ta + "X0.2*%")
         Next i
      End If

      If UBound(DPastilleO) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour les pastilles ovales *")
         For i As Integer = 0 To UBound(DPastilleO)
            ' Each oval size gets two obround apertures. Dcode0 is 4*Taille wide by 2*Taille high,
            ' and Dcode90 has the same dimensions swapped; for example, Taille 0.5 gives 2.0 x 1.0
            ' and 1.0 x 2.0.
            Dim ra As String = V.Format3p3(DPastilleO(i).Taille * 2)
            Dim ta As String = V.Format3p3(DPastilleO(i).Taille * 4)

            PrintLine(1, "%AD" + DPastilleO(i).Dcode0 + "O," + ta + "X" + ra + "X0.2*%")
            PrintLine(1, "%AD" + DPastilleO(i).Dcode90 + "O," + ra + "X" + ta + "X0.2*%")
         Next i

      End If

      If UBound(DPastilleRect) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour les pastilles rectangulaires *")
         For i As Integer = 0 To UBound(DPastilleRect)
            Dim ra As String = V.Format3p3(DPastilleRect(i).Taille * 2)
            Dim ta As String = V.Format3p3(DPastilleRect(i).Taille * 4)

            ' Rectangular pads use the same 4:2 sizing and swapped pair as ovals, but with R
            ' (rectangle) apertures.
            PrintLine(1, "%AD" + DPastilleRect(i).Dcode0 + "R," + ta + "X" + ra + "X0.2*%")
            PrintLine(1, "%AD" + DPastilleRect(i).Dcode90 + "R," + ra + "X" + ta + "X0.2*%")
         Next i

      End If

      'Ecriture des ouvertures cercles
      If existecercle = True Then
         PrintLine(1, "G04 définition de l'ouverture pour les cercles *")
         ' All circles share this single 0.150 mm round aperture whatever their Taille, which is
         ' used only as the radius when drawing.
         PrintLine(1, "%AD" + dcodecercle + "C,0.150*%")
      End If

      If UBound(Dtexte) > -1 Then
         PrintLine(1, "G04 définition des ouvertures pour le texte *")
         For i As Integer = 0 To UBound(Dtexte)
            ' The text stroke width is a sixth of the character size Taille. For example, Taille
            ' 1.2 gives 0.2 mm.
            Dim to0 As String = V.Format3p3(Dtexte(i).Taille / 6)
            PrintLine(1, "%AD" + Dtexte(i).Dcode0 + "C," + to0 + "*%")
         Next i
      End If

      'Tracé du CI
      PrintLine(1, "G04 tracé du CI *")
      ' dcodeprecedent remembers the aperture last selected, so G54 is written only when it
      ' changes. Flash updates it by reference.
      Dim dcodeprecedent As String = ""
         dcode = ""
         For i As Integer = 0 To UBound(Liste)
            ' This is the same filter as the first pass, so every size looked up by Dcode0 or
            ' Dcode90 is present in its table.
            If Liste(i).Couche = face Or Liste(i).Couche = faceserigraphie Then

               Select Case Liste(i).Typ

                  Case TypeElement.Piste
                     dcode = Dcode0(Dpiste, i)
                     If dcodeprecedent <> dcode Then
                        dcodeprecedent = dcode
                        PrintLine(1, "G54" + dcodeprecedent + "*")
                     End If
                     ' Each track is one straight stroke: a move to O without exposing (D02), then
                     ' a draw to A (D01).
                     PrintLine(1, "G01" + XoYo(i) + "D02*")
                     PrintLine(1, XaYa(i) + "D01*")

                  Case TypeElement.PastilleR
                     dcode = Dcode0(DPastilleR, i)
                     Flash(dcodeprecedent, dcode, i)

                  Case TypeElement.PastilleC
                     dcode = Dcode0(DPastilleC, i)
                     Flash(dcodeprecedent, dcode, i)

                  Case TypeElement.PastilleO
                     ' 0° and 180° share the horizontal aperture, and 90° and 270° share the
                     ' vertical one.
                     Select Case Liste(i).Angle
                        Case TypeAngle.A0, TypeAngle.A180
                           dcode = Dcode0(DPastilleO, i)
                        Case TypeAngle.A90, TypeAngle.A270
                           dcode = Dcode90(DPastilleO, i)
                     End Select
                     Flash(dcodeprecedent, dcode, i)

                  Case TypeElement.PastilleRect
                     Select Case Liste(i).Angle
                        Case TypeAngle.A0, TypeAngle.A180
                           dcode = Dcode0(DPastilleRect, i)
                        Case TypeAngle.A90, TypeAngle.A270
                           dcode = Dcode90(DPastilleRect, i)
                     End Select
                     Flash(dcodeprecedent, dcode, i)

                  Case TypeElement.Rond
                     dcode = dcodecercle
                     If dcodeprecedent <> dcode Then
                        dcodeprecedent = dcode
                        PrintLine(1, "G54" + dcodeprecedent + "*")
                     End If
                     ' The start point is O shifted right by Taille. The G03 arc below has centre
                     ' offset I = -Taille, so its centre is O, and it ends where it starts, which
                     ' under G75 multi-quadrant mode draws a full circle. Example: O (10, 20),
                     ' Taille 2 and Feuille.Y 100 give start X12000Y80000 and I-2000.
                     Dim xm As String = Format((Liste(i).O.X + Liste(i).Taille) * 1000, "#####0")
                     Dim ym As Single = (V.Feuille.Y - Liste(i).O.Y) * 1000
                     Dim ymf As String = Format(ym, "#####0")
                     Dim xyd As String = "X" + xm + "Y" + ymf
                     PrintLine(1, "G01" + xyd + "D02*")
                     PrintLine(1, "G75*")
                     Dim ir As String = Format(-Liste(i).Taille * 1000, "#####0")
                     PrintLine(1, "G03" + xyd + "I" + ir + "J0D01*")
                     ' G01 switches back to linear interpolation, so the next track or text
                     ' segment is drawn straight rather than as an arc.
                     PrintLine(1, "G01*")

                  Case TypeElement.texte
                     dcode = Dcode0(Dtexte, i)
                     If dcodeprecedent <> dcode Then
                        dcodeprecedent = dcode
                        PrintLine(1, "G54" + dcodeprecedent + "*")
                     End If

                     Dim miroir As Boolean
                     ' Text on the solder layer is written mirrored.
                     If Liste(i).Couche = TypeCouche.Soud Then
                        miroir = True
                     Else
                        miroir = False
                     End If


                     ' The pen starts at O, and GerberTexte draws every stroke with the aperture
                     ' just selected.
                     GerberTexte(Liste(i).Texte, Liste(i).O.X, Liste(i).O.Y, Liste(i).Taille, Liste(i).Angle, miroir)


               End Select
            End If
         Next i


      ' M02 ends the Gerber file, and FileClose then releases file number 1.
      PrintLine(1, "M02*")

      FileClose(1)

   End Sub

   ''' <summary>
   ''' Finds the element's size in tb by exact Single equality and returns its 0° code. Returns an
   ''' empty string when tb is empty or no size matches.
   ''' </summary>
   Private Function Dcode0(ByVal tb() As Outils, ByVal i As Integer) As String
      If UBound(tb) = -1 Then
         Return ""
      End If
      For index As Integer = 0 To UBound(tb)
         If Liste(i).Taille = tb(index).Taille Then
            Return tb(index).Dcode0
         End If
      Next
      Return ""
   End Function

   ''' <summary>
   ''' Performs the same lookup as Dcode0 but returns the swapped-axis code.
   ''' </summary>
   Private Function Dcode90(ByVal tb() As Outils, ByVal i As Integer) As String
      If UBound(tb) = -1 Then
         Return ""
      End If
      For index As Integer = 0 To UBound(tb)
         If Liste(i).Taille = tb(index).Taille Then
            Return tb(index).Dcode90
         End If
      Next
      Return ""
   End Function

   ''' <summary>
   ''' Converts start point O to output units: X is scaled by 1000, and Y is measured down from
   ''' V.Feuille.Y, so the vertical axis is flipped. For example, Feuille.Y 100 and O (12.345, 20.5)
   ''' give X12345Y79500, and Format rounds to whole units.
   ''' </summary>
   Private Function XoYo(ByVal i As Integer) As String

      Dim xm As String = Format(Liste(i).O.X * 1000, "#####0")
      Dim ym As Single = (V.Feuille.Y - Liste(i).O.Y) * 1000
      Dim ymf As String = Format(ym, "#####0")
      Return "X" + xm + "Y" + ymf

   End Function

   ''' <summary>
   ''' Converts end point A with the same transform as XoYo.
   ''' </summary>
   Private Function XaYa(ByVal i As Integer) As String

      Dim xm As String = Format(Liste(i).A.X * 1000, "#####0")
      Dim ym As Single = (V.Feuille.Y - Liste(i).A.Y) * 1000
      Dim ymf As String = Format(ym, "#####0")
      Return "X" + xm + "Y" + ymf

   End Function

   ''' <summary>
   ''' Appends the element's Taille to tb only if no equal value is already there. ByRef lets ReDim
   ''' Preserve grow the module-level table passed in.
   ''' </summary>
   Private Sub CompareTaille(ByRef tb() As Outils, ByVal i As Integer)
      Dim dernier As Integer
      For index As Integer = 0 To UBound(tb)
         If Liste(i).Taille = tb(index).Taille Then
            Exit Sub
         End If
      Next
      dernier = UBound(tb) + 1
      ReDim Preserve tb(dernier)

      tb(dernier).Taille = Liste(i).Taille

   End Sub

   ''' <summary>
   ''' Gives each entry one consecutive code and leaves code one past the last code used, ready for
   ''' the next table.
   ''' </summary>
   Private Sub AffectationDcode0(ByRef tb() As Outils, ByRef code As Integer)
      If UBound(tb) = -1 Then
         Exit Sub
      End If
      For index As Integer = 0 To UBound(tb)
         tb(index).Dcode0 = "D" + LTrim(CStr(code))
         code += 1
      Next
   End Sub

   ''' <summary>
   ''' Gives each entry two consecutive codes, the 0° code first. For example, starting at 13 with
   ''' two sizes yields D13/D14 and D15/D16 and leaves code at 17.
   ''' </summary>
   Private Sub AffectationDcode90(ByRef tb() As Outils, ByRef code As Integer)
      If UBound(tb) = -1 Then
         Exit Sub
      End If
      For index As Integer = 0 To UBound(tb)
         tb(index).Dcode0 = "D" + LTrim(CStr(code))
         code += 1
         tb(index).Dcode90 = "D" + LTrim(CStr(code))
         code += 1
      Next
   End Sub

   ''' <summary>
   ''' Selects aperture dc0 if it differs from the tracked dcc, then flashes it once (D03) at the
   ''' element's O point.
   ''' </summary>
   Private Sub Flash(ByRef dcc As String, ByRef dc0 As String, ByVal i As Integer)
      If dcc <> dc0 Then
         dcc = dc0
         PrintLine(1, "G54" + dcc + "*")
      End If
      PrintLine(1, XoYo(i) + "D03*")
   End Sub

   ''' <summary>
   ''' Applies the same scaling and vertical flip as XoYo, for arbitrary text stroke points.
   ''' </summary>
   Private Function XYTexte(ByVal xm As Single, ByVal ym As Single) As String
      Dim xx As String = Format(xm * 1000, "#####0")
      Dim yy As Single = (V.Feuille.Y - ym) * 1000
      Dim yyf As String = Format(yy, "#####0")
      Return "X" + xx + "Y" + yyf
   End Function

   ''' <summary>
   ''' Draws one glyph: each StrucCar segment runs from (xo,yo) to (xa,ya) in units of tm, placed
   ''' relative to the pen, and then the pen in xo/yo moves on for the next character. Coordinates
   ''' here are in layout space; XYTexte applies the flip.
   ''' </summary>
   Private Sub GerberCaractere(ByVal caractere() As StrucCar, ByRef xo As Single, ByRef yo As Single, ByVal tm As Single, ByVal angle As TypeAngle, ByVal miroir As Boolean)
      Dim i As Integer
      Dim x1 As Single, x2 As Single, y1 As Single, y2 As Single, xoo As Single, yoo As Single

      ' The mirrored and plain branches differ only in which glyph axis is reflected as 0.8 minus
      ' the value. The pen moves the same way in both.
      If miroir = True Then
         Select Case angle
            Case TypeAngle.A0
               xoo = xo
               yoo = yo
               For i = 0 To UBound(caractere)
                  ' Example: A0 mirrored, tm 2, pen (10,5), with a segment starting at glyph (0,0)
                  ' gives x1 = 0.8*2 + 10 = 11.6, where the plain branch would give 10.
                  x1 = ((0.8 - caractere(i).xo) * tm) + xoo
                  y1 = (caractere(i).yo * tm) + yoo
                  x2 = ((0.8 - caractere(i).xa) * tm) + xoo
                  y2 = (caractere(i).ya * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               ' The next character starts 1.1*tm further along x. For example, tm 2 moves the pen
               ' from 10 to 12.2.
               xo = xoo + 1.1 * tm
               yo = yoo
            Case TypeAngle.A90
               xoo = xo
               ' At 90° the pen moves 1.1*tm down in y before drawing, and the glyph's x and y are
               ' exchanged.
               yoo = yo - 1.1 * tm

               For i = 0 To UBound(caractere)
                  x1 = (caractere(i).yo * tm) + xoo
                  y1 = (caractere(i).xo * tm) + yoo
                  x2 = (caractere(i).ya * tm) + xoo
                  y2 = (caractere(i).xa * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo
               yo = yoo
            Case TypeAngle.A180
               ' At 180° the pen steps back 1.1*tm in x before drawing, and glyph y is negated.
               xoo = xo - 1.1 * tm
               yoo = yo

               For i = 0 To UBound(caractere)
                  x1 = (caractere(i).xo * tm) + xoo
                  y1 = (-caractere(i).yo * tm) + yoo
                  x2 = (caractere(i).xa * tm) + xoo
                  y2 = (-caractere(i).ya * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo
               yo = yoo
            Case TypeAngle.A270
               ' At 270° the glyph is placed 0.9*tm left of the pen. Afterwards x returns to its
               ' starting value and y grows by 1.1*tm.
               xoo = xo - 0.9 * tm
               yoo = yo

               For i = 0 To UBound(caractere)
                  x1 = ((0.9 - caractere(i).yo) * tm) + xoo
                  y1 = ((0.8 - caractere(i).xo) * tm) + yoo
                  x2 = ((0.9 - caractere(i).ya) * tm) + xoo
                  y2 = ((0.8 - caractere(i).xa) * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo + 0.9 * tm
               yo = yoo + 1.1 * tm
            Case Else
               ' An unlisted angle draws nothing and leaves the pen where it was.
               MsgBox("Angle incorrect !")
         End Select
      Else
         Select Case angle
            Case TypeAngle.A0
               xoo = xo
               yoo = yo

               ' Example: A0 plain, tm 2, pen (10,5), with segment (0,0)-(0.5,1), draws from
               ' (10,5) to (11,7).
               For i = 0 To UBound(caractere)
                  x1 = (caractere(i).xo * tm) + xoo
                  y1 = (caractere(i).yo * tm) + yoo
                  x2 = (caractere(i).xa * tm) + xoo
                  y2 = (caractere(i).ya * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo + 1.1 * tm
               yo = yoo
            Case TypeAngle.A90
               xoo = xo
               yoo = yo - 1.1 * tm

               For i = 0 To UBound(caractere)
                  x1 = (caractere(i).yo * tm) + xoo
                  y1 = ((0.8 - caractere(i).xo) * tm) + yoo
                  x2 = (caractere(i).ya * tm) + xoo
                  y2 = ((0.8 - caractere(i).xa) * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo
               yo = yoo
            Case TypeAngle.A180
               xoo = xo - 1.1 * tm
               yoo = yo

               For i = 0 To UBound(caractere)
                  x1 = ((0.8 - caractere(i).xo) * tm) + xoo
                  y1 = (-caractere(i).yo * tm) + yoo
                  x2 = ((0.8 - caractere(i).xa) * tm) + xoo
                  y2 = (-caractere(i).ya * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo
               yo = yoo
            Case TypeAngle.A270
               xoo = xo - 0.9 * tm
               yoo = yo

               For i = 0 To UBound(caractere)
                  x1 = ((0.9 - caractere(i).yo) * tm) + xoo
                  y1 = (caractere(i).xo * tm) + yoo
                  x2 = ((0.9 - caractere(i).ya) * tm) + xoo
                  y2 = (caractere(i).xa * tm) + yoo
                  PrintLine(1, "G01" + XYTexte(x1, y1) + "D02*")
                  PrintLine(1, XYTexte(x2, y2) + "D01*")
               Next i

               xo = xoo + 0.9 * tm
               yo = yoo + 1.1 * tm
            Case Else
               MsgBox("Angle incorrect !")
         End Select
      End If

   End Sub

   ''' <summary>
   ''' Writes a string one character at a time, looking each up in the glyph tables after
   ''' upper-casing it. xoo/yoo start at (xom, yom) and are advanced by each call through ByRef.
   ''' </summary>
   Private Sub GerberTexte(ByVal texte As String, ByVal xom As Single, ByVal yom As Single, ByVal tm As Single, ByVal angle As TypeAngle, ByVal miroir As Boolean)
      Dim i As Integer, a As String
      Dim xoo As Single = xom
      Dim yoo As Single = yom

      If Len(texte) = 0 Then
         Exit Sub
      End If

      If miroir = True Then
         ' With each glyph mirrored, reversing the character order mirrors the whole string, not
         ' just each letter.
         texte = StrReverse(texte)
      End If

      For i = 1 To Len(texte)
         a = Mid(texte, i, 1)
         a = UCase(a)
         Select Case a
            Case "A"
               GerberCaractere(la, xoo, yoo, tm, angle, miroir)
            Case "B"
               GerberCaractere(lb, xoo, yoo, tm, angle, miroir)
            Case "C"
               GerberCaractere(lc, xoo, yoo, tm, angle, miroir)
            Case "D"
               GerberCaractere(ld, xoo, yoo, tm, angle, miroir)
            Case "E"
               GerberCaractere(le, xoo, yoo, tm, angle, miroir)
            Case "F"
               GerberCaractere(lf, xoo, yoo, tm, angle, miroir)
            Case "G"
               GerberCaractere(lg, xoo, yoo, tm, angle, miroir)
            Case "H"
               GerberCaractere(lh, xoo, yoo, tm, angle, miroir)
            Case "I"
               GerberCaractere(li, xoo, yoo, tm, angle, miroir)
            Case "J"
               GerberCaractere(lj, xoo, yoo, tm, angle, miroir)
            Case "K"
               GerberCaractere(lk, xoo, yoo, tm, angle, miroir)
            Case "L"
               GerberCaractere(ll, xoo, yoo, tm, angle, miroir)
            Case "M"
               GerberCaractere(lm, xoo, yoo, tm, angle, miroir)
            Case "N"
               GerberCaractere(ln, xoo, yoo, tm, angle, miroir)
            Case "O"
               GerberCaractere(lo, xoo, yoo, tm, angle, miroir)
            Case "P"
               GerberCaractere(lp, xoo, yoo, tm, angle, miroir)
            Case "Q"
               GerberCaractere(lq, xoo, yoo, tm, angle, miroir)
            Case "R"
               GerberCaractere(lr, xoo, yoo, tm, angle, miroir)
            Case "S"
               GerberCaractere(ls, xoo, yoo, tm, angle, miroir)
            Case "T"
               GerberCaractere(lt, xoo, yoo, tm, angle, miroir)
            Case "U"
               GerberCaractere(lu, xoo, yoo, tm, angle, miroir)
            Case "V"
               GerberCaractere(lv, xoo, yoo, tm, angle, miroir)
            Case "W"
               GerberCaractere(lw, xoo, yoo, tm, angle, miroir)
            Case "X"
               GerberCaractere(lx, xoo, yoo, tm, angle, miroir)
            Case "Y"
               GerberCaractere(ly, xoo, yoo, tm, angle, miroir)
            Case "Z"
               GerberCaractere(lz, xoo, yoo, tm, angle, miroir)
            Case "0"
               GerberCaractere(l0, xoo, yoo, tm, angle, miroir)
            Case "1"
               GerberCaractere(l1, xoo, yoo, tm, angle, miroir)
            Case "2"
               GerberCaractere(l2, xoo, yoo, tm, angle, miroir)
            Case "3"
               GerberCaractere(l3, xoo, yoo, tm, angle, miroir)
            Case "4"
               GerberCaractere(l4, xoo, yoo, tm, angle, miroir)
            Case "5"
               GerberCaractere(l5, xoo, yoo, tm, angle, miroir)
            Case "6"
               GerberCaractere(l6, xoo, yoo, tm, angle, miroir)
            Case "7"
               GerberCaractere(l7, xoo, yoo, tm, angle, miroir)
            Case "8"
               GerberCaractere(l8, xoo, yoo, tm, angle, miroir)
            Case "9"
               GerberCaractere(l9, xoo, yoo, tm, angle, miroir)
            Case "("
               GerberCaractere(lParG, xoo, yoo, tm, angle, miroir)
            Case ")"
               GerberCaractere(lParD, xoo, yoo, tm, angle, miroir)
            Case "="
               GerberCaractere(lEgal, xoo, yoo, tm, angle, miroir)
            Case "+"
               GerberCaractere(lPlus, xoo, yoo, tm, angle, miroir)
            Case "-"
               GerberCaractere(lMoins, xoo, yoo, tm, angle, miroir)
            Case "*"
               GerberCaractere(lMult, xoo, yoo, tm, angle, miroir)
            Case "/"
               GerberCaractere(lDiv, xoo, yoo, tm, angle, miroir)
            Case ","
               GerberCaractere(lVirg, xoo, yoo, tm, angle, miroir)
            Case ";"
               GerberCaractere(lPVirg, xoo, yoo, tm, angle, miroir)
            Case "%"
               GerberCaractere(lPC, xoo, yoo, tm, angle, miroir)
            Case "!"
               GerberCaractere(lPEX, xoo, yoo, tm, angle, miroir)
            Case ":"
               GerberCaractere(l2P, xoo, yoo, tm, angle, miroir)
            Case ">"
               GerberCaractere(lSup, xoo, yoo, tm, angle, miroir)
            Case "<"
               GerberCaractere(lInf, xoo, yoo, tm, angle, miroir)
            Case """"
               GerberCaractere(lDcote, xoo, yoo, tm, angle, miroir)
            Case " "
               GerberEspace(xoo, yoo, tm, angle)
            Case "µ"
               GerberCaractere(lµ, xoo, yoo, tm, angle, miroir)
            Case "#"
               GerberCaractere(ldiese, xoo, yoo, tm, angle, miroir)
            Case "€"
               GerberCaractere(leuro, xoo, yoo, tm, angle, miroir)
            Case "@"
               GerberCaractere(larobas, xoo, yoo, tm, angle, miroir)
            Case "&"
               GerberCaractere(leti, xoo, yoo, tm, angle, miroir)
            Case "."
               GerberCaractere(lpoint, xoo, yoo, tm, angle, miroir)
            Case Chr(202)
               GerberCaractere(lecirc, xoo, yoo, tm, angle, miroir)
            Case Chr(201)
               GerberCaractere(leaigu, xoo, yoo, tm, angle, miroir)
            Case Chr(200)
               GerberCaractere(legrave, xoo, yoo, tm, angle, miroir)
            Case Chr(199)
               GerberCaractere(lccedille, xoo, yoo, tm, angle, miroir)
            Case Chr(212)
               GerberCaractere(locirc, xoo, yoo, tm, angle, miroir)
            ' Any character without a case is skipped and does not move the pen, so it leaves no
            ' gap.
            Case Else

         End Select
      Next


   End Sub

   ''' <summary>
   ''' Moves the pen exactly as GerberCaractere would for one character at the given angle, without
   ''' drawing. No mirror flag is needed because both of that method's branches move the pen alike.
   ''' </summary>
   Private Sub GerberEspace(ByRef xo As Single, ByRef yo As Single, ByVal tm As Single, ByVal angle As TypeAngle)
      Dim xoo As Single, yoo As Single

      Select Case angle
         Case TypeAngle.A0
            xoo = xo
            xo = xoo + 1.1 * tm
         Case TypeAngle.A90
            yoo = yo - 1.1 * tm
            yo = yoo
         Case TypeAngle.A180
            xoo = xo - 1.1 * tm
            xo = xoo
         Case TypeAngle.A270
            xoo = xo - 0.9 * tm
            yoo = yo
            xo = xoo + 0.9 * tm
            yo = yoo + 1.1 * tm
         Case Else
            MsgBox("Angle incorrect !")
      End Select
   End Sub


End Module
