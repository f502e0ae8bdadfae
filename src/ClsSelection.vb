''' <summary>
''' Manages the working selection of a drawing made of pads, holes, tracks, circles and texts:
''' elements of the shared list Liste are copied into the shared array tps, edited there, and only
''' reach Liste again through Ecriture. Each tps entry keeps in Ptr the Liste index it came from, so
''' Ecriture either overwrites that element or, when Nouveau is set, appends a new one. The frame
''' HG/BD built by Selection follows Deplacer moves and is tested by ClicDedans; Copier and
''' Supprimer save it with a tps snapshot, and Coller and AnnulerSupprimer restore both. Entries
''' sharing a nonzero IdEmp form a stack that selection, cycling and paste handle together, and NId
''' is raised each time a new stack id is handed out.
''' </summary>
Public Class ClsSelection
    ''' <summary>
    ''' True while tps holds a selection. It is set by CopieTPS, the Creation methods, Coller and
    ''' AnnulerSupprimer, cleared only by DeSelection, and checked by most editing commands before
    ''' they touch tps.
    ''' </summary>
    Public TPSPlein As Boolean
    ''' <summary>
    ''' Chooses Ecriture's branch: True appends every tps entry to Liste as a new element, False
    ''' overwrites the Liste elements named by each Ptr. The Creation methods and Coller set it;
    ''' Selection and AnnulerSupprimer clear it.
    ''' </summary>
    Public Nouveau As Boolean
    ''' <summary>
    ''' Deplacer shifts entries only while this is set; the Creation methods and Coller raise it and
    ''' DeSelection clears it.
    ''' </summary>
    Public DeplacementEnCours As Boolean
    Public CollageEnCours As Boolean
    ''' <summary>
    ''' Highest stack id given out so far. PlacementElementComposite takes the next value, and
    ''' ChangementNid shifts pasted ids above it.
    ''' </summary>
    Public NId As Integer
    ''' <summary>
    ''' True while Supr holds a deleted selection that AnnulerSupprimer can put back; the undo
    ''' clears it and each Supprimer overwrites Supr, so only the latest deletion can be restored.
    ''' </summary>
    Public SuprPlein As Boolean

    ''' <summary>
    ''' Frame corner with the smaller X and Y, with BD holding the larger. Selection builds the
    ''' pair, Deplacer shifts it with the block, and ClicDedans and TestClick test against it.
    ''' </summary>
    Private HG As PointF
    Private BD As PointF

    ''' <summary>
    ''' Frame saved by Copier or Supprimer, so that Coller or AnnulerSupprimer can give the restored
    ''' block its frame back.
    ''' </summary>
    Private SHG As PointF
    Private SBD As PointF

    ''' <summary>
    ''' Set by the first Copier and never cleared in this class, so Coller keeps working for every
    ''' later paste.
    ''' </summary>
    Private PressePapierPlein As Boolean

    Private PtrSuccessive As Integer  ' pointe sur le dernier element successif validé

    ''' <summary>
    ''' Result of TestClick; Selection only tells ACote apart from the other five values.
    ''' </summary>
    Private Enum Clic
        ACote
        CoinHautGauche
        CoinBasGauche
        CoinHautDroite
        CoinBasDroite
        Dedans
    End Enum

    ''' <summary>
    ''' Writes every tps entry to Liste, Valid or not, and flags the file as needing a save. Nothing
    ''' happens when TPSPlein is False.
    ''' </summary>
    Public Sub Ecriture()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        If TPSPlein Then
            For i = 0 To UBound(tps)
                k = tps(i).Ptr
                If Nouveau Then ' ajout d'un nouveau  en fin
                    ' Each entry grows Liste by one, so a block of n entries ends up at the last n
                    ' indices in tps order; when Liste is empty, UBound is -1 and the first entry
                    ' lands at 0. IdEmp is copied too, so a stack keeps its id, and the new
                    ' element starts unselected.
                    j = UBound(Liste) + 1
                    ReDim Preserve Liste(j)
                    Liste(j).IdEmp = tps(i).IdEmp
                    Liste(j).Typ = tps(i).Typ
                    Liste(j).Couche = tps(i).Couche
                    Liste(j).Taille = tps(i).Taille
                    Liste(j).O = tps(i).O
                    Liste(j).A = tps(i).A
                    Liste(j).Sel = False
                    Liste(j).Texte = tps(i).Texte
                    Liste(j).Angle = tps(i).Angle
                Else ' modification d'un existant
                    ' Overwriting goes through Ptr, the Liste index recorded by CopieTPS. IdEmp
                    ' and Sel stay as Liste has them, and writing Typ back is what lets
                    ' AnnulerSupprimer revive elements that Supprimer set to Aucun.
                    Liste(k).Typ = tps(i).Typ
                    Liste(k).Couche = tps(i).Couche
                    Liste(k).O = tps(i).O
                    Liste(k).A = tps(i).A
                    Liste(k).Taille = tps(i).Taille
                    Liste(k).Texte = tps(i).Texte
                    Liste(k).Angle = tps(i).Angle
                End If
            Next
            Fichier.SauvegardeAFaire = True
        End If
    End Sub

    ''' <summary>
    ''' Last point Deplacer measured from. Each step moves the block by the change since this point
    ''' and then stores the new point, so no part of the motion is applied twice.
    ''' </summary>
    Private DerniereOrigine As PointF
    ''' <summary>
    ''' Call with init True to set the reference point, then with init False on each mouse move.
    ''' Example: a reference of (10,10) and a new point of (12,9) give a delta of (2,-1), which is
    ''' added to the frame and to the valid entries.
    ''' </summary>
    Public Sub Deplacer(ByVal mcur As PointF, ByVal init As Boolean)
        Dim DeltaCurseur As PointF
        Dim NouvelleOrigine As PointF
        Dim i As Integer
        If init Then
            DerniereOrigine = V.PointDeGrilleProche(mcur)
        Else
            ' Without DeplacementEnCours the call changes nothing, not even the reference point.
            If DeplacementEnCours Then
                NouvelleOrigine = V.PointDeGrilleProche(mcur)
                DeltaCurseur.X = NouvelleOrigine.X - DerniereOrigine.X
                DeltaCurseur.Y = NouvelleOrigine.Y - DerniereOrigine.Y

                If TPSPlein Then
                    HG.X += DeltaCurseur.X
                    HG.Y += DeltaCurseur.Y
                    BD.X += DeltaCurseur.X
                    BD.Y += DeltaCurseur.Y
                    For i = 0 To UBound(tps)
                        ' Entries left invalid by ValidationSuccessive stay where they are, while
                        ' the frame still moves.
                        If tps(i).Valid Then
                            ' Tracks follow the action chosen at selection: EtirerFin moves only
                            ' A, EtirerOrigine only O, and Deplacer both. Every other type always
                            ' moves whole.
                            If tps(i).Typ = TypeElement.Piste Then
                                Select Case tps(i).Action
                                    Case TypeAction.Deplacer
                                        tps(i).O.X += DeltaCurseur.X
                                        tps(i).O.Y += DeltaCurseur.Y
                                        tps(i).A.X += DeltaCurseur.X
                                        tps(i).A.Y += DeltaCurseur.Y
                                    Case TypeAction.EtirerFin
                                        tps(i).A.X += DeltaCurseur.X
                                        tps(i).A.Y += DeltaCurseur.Y
                                    Case TypeAction.EtirerOrigine
                                        tps(i).O.X += DeltaCurseur.X
                                        tps(i).O.Y += DeltaCurseur.Y
                                End Select
                            Else
                                tps(i).O.X += DeltaCurseur.X
                                tps(i).O.Y += DeltaCurseur.Y
                                tps(i).A.X += DeltaCurseur.X
                                tps(i).A.Y += DeltaCurseur.Y
                            End If
                        End If
                    Next
                End If

                DerniereOrigine = NouvelleOrigine
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns every entry, Valid or not, a quarter turn about the grid-rounded centre from
    ''' Barycentre, then redraws. Text and the oval and rectangular pads also step their Angle by
    ''' 90, wrapping from above 270 back to 0, so four calls return them to their start.
    ''' </summary>
    Public Sub Rotation()
        If TPSPlein Then
            Dim C As PointF
            Dim i As Integer
            C = Barycentre()
            For i = 0 To UBound(tps)
                If tps(i).Typ = TypeElement.texte Or tps(i).Typ = TypeElement.PastilleRect Or tps(i).Typ = TypeElement.PastilleO Then
                    tps(i).Angle += 90
                    If tps(i).Angle > 270 Then
                        tps(i).Angle = 0
                    End If
                End If
                Rotation90(tps(i).O, tps(i).A, C)
            Next
            Form1.DessinTout()
        End If
    End Sub

    ''' <summary>
    ''' Maps each point from its offset (dx, dy) relative to C to (dy, -dx); t holds the old X
    ''' offset because X is overwritten first. Example: with C at (0,0), (1,0) goes to (0,-1) and
    ''' (0,1) goes to (1,0).
    ''' </summary>
    Private Sub Rotation90(ByRef O As PointF, ByRef A As PointF, ByVal C As PointF)
        Dim t As Single
        t = O.X - C.X
        O.X = O.Y - C.Y + C.X
        O.Y = -t + C.Y

        t = A.X - C.X
        A.X = A.Y - C.Y + C.X
        A.Y = -t + C.Y
    End Sub

    ''' <summary>
    ''' Pads count their origin once, while tracks and text count both ends and so weigh twice.
    ''' Holes and circles count only when the selection holds nothing else. Example: a pad at
    ''' (0,0) and a track from (2,0) to (4,0) give SX = 6, N = 3 and a centre X of 2 before grid
    ''' rounding.
    ''' </summary>
    Private Function Barycentre() As PointF
        Dim C As PointF
        Dim i As Integer
        Dim N As Integer

        N = 0
        Dim SX As Single
        Dim Sy As Single
        SX = 0
        Sy = 0

        For i = 0 To UBound(tps)
            Select Case tps(i).Typ
                Case TypeElement.PastilleR, TypeElement.PastilleC, TypeElement.PastilleO, TypeElement.PastilleRect
                    SX += tps(i).O.X
                    Sy += tps(i).O.Y
                    N += 1
                Case TypeElement.Piste, TypeElement.texte
                    SX += (tps(i).O.X + tps(i).A.X)
                    Sy += (tps(i).O.Y + tps(i).A.Y)
                    N += 2
            End Select
        Next
        ' N counts weights, not entries, so one pad and one track give N = 3. N stays 0 only when
        ' no pad, track or text is present, and then every origin counts once.
        If N = 0 Then
            For i = 0 To UBound(tps)
                SX += tps(i).O.X
                Sy += tps(i).O.Y
            Next
            N = UBound(tps) + 1
        End If

        C.X = V.ArrondiGrilleX(SX / N)
        C.Y = V.ArrondiGrilleY(Sy / N)

        Return C
    End Function

    ''' <summary>
    ''' Reflects every X about C.X as x' = 2·C.X − x; with C.X = 5, an X of 7 becomes 3. For text,
    ''' O.X and A.X are then swapped so their order is the same as before the flip: O.X = 5 and A.X
    ''' = 9 become 5 and 1, then 1 and 5.
    ''' </summary>
    Public Sub MiroirHorizontal()
        If TPSPlein Then
            Dim C As PointF
            C = Barycentre()
            Dim i As Integer
            Dim t As Single
            For i = 0 To UBound(tps)
                tps(i).O.X = C.X - (tps(i).O.X - C.X)
                tps(i).A.X = C.X - (tps(i).A.X - C.X)
                If tps(i).Typ = TypeElement.texte Then
                    t = tps(i).O.X
                    tps(i).O.X = tps(i).A.X
                    tps(i).A.X = t
                End If
            Next
            Form1.DessinTout()
        End If
    End Sub

    ''' <summary>
    ''' Same reflection on Y about C.Y, with the same swap for text so O.Y and A.Y keep their order;
    ''' X values are untouched.
    ''' </summary>
    Public Sub MiroirVertical()
        If TPSPlein Then
            Dim C As PointF
            C = Barycentre()
            Dim i As Integer
            Dim t As Single
            For i = 0 To UBound(tps)
                tps(i).O.Y = C.Y - (tps(i).O.Y - C.Y)
                tps(i).A.Y = C.Y - (tps(i).A.Y - C.Y)
                If tps(i).Typ = TypeElement.texte Then
                    t = tps(i).O.Y
                    tps(i).O.Y = tps(i).A.Y
                    tps(i).A.Y = t
                End If
            Next
            Form1.DessinTout()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the selection from the frame between V.MO and V.MA. The old selection is dropped,
    ''' then each Liste element that qualifies is copied into tps through CopieTPS or, when it
    ''' belongs to a stack, through CopieEmpTps.
    ''' </summary>
    Public Sub Selection()
        Dim OrigineDedans As Boolean
        Dim FinDedans As Boolean
        Dim DX As Single
        Dim Cas As Integer

        If UBound(Liste) = -1 Then
            Exit Sub
        End If

        DeSelection()

        ' The frame is widened by half the X grid step on every side, on both axes. Example: V.MO
        ' = (10,20), V.MA = (4,30) and a step of 2 give HG = (3,19) and BD = (11,31).
        DX = V.PasDeGrillemm.X / 2

        If V.MO.X < V.MA.X Then
            HG.X = V.MO.X - DX
            BD.X = V.MA.X + DX
        Else
            HG.X = V.MA.X - DX
            BD.X = V.MO.X + DX
        End If
        If V.MO.Y < V.MA.Y Then
            HG.Y = V.MO.Y - DX
            BD.Y = V.MA.Y + DX
        Else
            HG.Y = V.MA.Y - DX
            BD.Y = V.MO.Y + DX
        End If

        Dim i As Integer
        Dim X As Single
        Dim Y As Single
        Dim XX As Single
        Dim YY As Single

        For i = 0 To UBound(Liste)
            X = Liste(i).O.X
            Y = Liste(i).O.Y
            XX = Liste(i).A.X
            YY = Liste(i).A.Y

            Select Case Liste(i).Typ

                Case TypeElement.texte
                    ' Text is taken when its O–A rectangle meets the frame in any of the ways
                    ' TestClick reports, not only when it lies fully inside.
                    If TestClick(X, Y, XX, YY) = Clic.ACote Then
                        Continue For
                    Else
                        ' A stacked text pulls in its whole stack, unless Shift is held, in which
                        ' case the text alone is taken with Deplacer.
                        Select Case Liste(i).IdEmp
                            Case 0
                                CopieTPS(i, TypeAction.Deplacer)
                            Case Else
                                If My.Computer.Keyboard.ShiftKeyDown() Then
                                    CopieTPS(i, TypeAction.Deplacer)
                                Else
                                    CopieEmpTps(Liste(i).IdEmp)
                                End If
                        End Select
                        Continue For
                    End If

                Case TypeElement.Piste
                    ' Origin only gives EtirerOrigine, end only gives EtirerFin, so the framed end
                    ' follows the mouse; both give Deplacer, and neither leaves the track out.
                    OrigineDedans = X >= HG.X And X <= BD.X And Y >= HG.Y And Y <= BD.Y
                    FinDedans = XX >= HG.X And XX <= BD.X And YY >= HG.Y And YY <= BD.Y
                    If OrigineDedans And Not FinDedans Then Cas = 1
                    If Not OrigineDedans And FinDedans Then Cas = 2
                    If OrigineDedans And FinDedans Then Cas = 3
                    If Not OrigineDedans And Not FinDedans Then Cas = 4

                    ' For a stacked track, a framed end brings in its whole stack through
                    ' CopieEmpTps, whose entries all use Deplacer, so no end is stretched.
                    Select Case Cas
                        Case 1
                            Select Case Liste(i).IdEmp
                                Case 0
                                    CopieTPS(i, TypeAction.EtirerOrigine)
                                Case Else
                                    CopieEmpTps(Liste(i).IdEmp)
                            End Select
                        Case 2
                            Select Case Liste(i).IdEmp
                                Case 0
                                    CopieTPS(i, TypeAction.EtirerFin)
                                Case Else
                                    CopieEmpTps(Liste(i).IdEmp)
                            End Select
                        Case 3
                            Select Case Liste(i).IdEmp
                                Case 0
                                    CopieTPS(i, TypeAction.Deplacer)
                                Case Else
                                    CopieEmpTps(Liste(i).IdEmp)
                            End Select
                        Case 4
                            ' rien
                    End Select
                    Continue For

                ' Pads, holes and circles leave the Select and go to the shared origin test below.
                ' Every other type, including elements that Supprimer set to Aucun, is skipped.
                Case TypeElement.PastilleR, TypeElement.PastilleC, TypeElement.PastilleO, TypeElement.PastilleRect
                Case TypeElement.Trou
                Case TypeElement.Rond
                Case Else
                    Continue For
            End Select

            ' Only O counts for these types, so an element whose origin lies outside the frame is
            ' not taken even if it overlaps the frame.
            OrigineDedans = X >= HG.X And X <= BD.X And Y >= HG.Y And Y <= BD.Y
            If OrigineDedans Then
                Select Case Liste(i).IdEmp
                    Case 0
                        CopieTPS(i, TypeAction.Deplacer)
                    Case Else
                        CopieEmpTps(Liste(i).IdEmp)
                End Select
            End If

        Next
        ' Cleared so that a later Ecriture overwrites the selected elements in place instead of
        ' appending copies.
        Nouveau = False
    End Sub

    ''' <summary>
    ''' Returns the type of the single Valid entry, or Aucun when tps is empty, when nothing is
    ''' valid, or when two or more entries are valid.
    ''' </summary>
    Private Function TypeElementSelectionne() As TypeElement
        Dim i As Integer
        Dim j As Integer
        Dim Valeur As TypeElement

        If UBound(tps) = -1 Then
            Return TypeElement.Aucun
        End If

        j = 0
        For i = 0 To UBound(tps)
            If tps(i).Valid Then
                j += 1
                Valeur = tps(i).Typ
            End If
        Next

        If j = 1 Then
            Return Valeur
        End If

        Return TypeElement.Aucun

    End Function

    ''' <summary>
    ''' Each command is enabled in two menu items at once. Editing text needs exactly one valid
    ''' entry that is text; Information needs exactly one valid entry of any type.
    ''' </summary>
    Public Sub ValidationMenus()

        Form1.CopierToolStripMenuItem.Enabled = TPSPlein
        Form1.SupprimerToolStripMenuItem.Enabled = TPSPlein
        Form1.RotationToolStripMenuItem.Enabled = TPSPlein
        Form1.MiroirHorizontalToolStripMenuItem.Enabled = TPSPlein
        Form1.MiroirVerticalToolStripMenuItem.Enabled = TPSPlein
        Form1.ChangementDeCoucheToolStripMenuItem.Enabled = TPSPlein

        Form1.CopierToolStripMenuItem1.Enabled = TPSPlein
        Form1.SupprimerToolStripMenuItem1.Enabled = TPSPlein
        Form1.RotationToolStripMenuItem1.Enabled = TPSPlein
        Form1.MiroirHorizontalToolStripMenuItem1.Enabled = TPSPlein
        Form1.MiroirVerticalToolStripMenuItem1.Enabled = TPSPlein
        Form1.ChangementDeCoucheToolStripMenuItem1.Enabled = TPSPlein

        Select Case TypeElementSelectionne()
            Case TypeElement.Aucun
                Form1.EditerTexteToolStripMenuItem.Enabled = False
                Form1.EditerTexteToolStripMenuItem1.Enabled = False
                Form1.InformationToolStripMenuItem.Enabled = False
                Form1.InformationToolStripMenuItem1.Enabled = False
            Case TypeElement.texte
                Form1.EditerTexteToolStripMenuItem.Enabled = True
                Form1.EditerTexteToolStripMenuItem1.Enabled = True
                Form1.InformationToolStripMenuItem.Enabled = True
                Form1.InformationToolStripMenuItem1.Enabled = True
            Case Else
                Form1.EditerTexteToolStripMenuItem.Enabled = False
                Form1.EditerTexteToolStripMenuItem1.Enabled = False
                Form1.InformationToolStripMenuItem.Enabled = True
                Form1.InformationToolStripMenuItem1.Enabled = True
        End Select
    End Sub


    ''' <summary>
    ''' Swaps Comp and Soud on valid tracks and texts only, leaving any other layer value and any
    ''' other type as it is. Only tps changes, so Liste sees the new layer at the next Ecriture.
    ''' </summary>
    Public Sub ChangementCouche()
        Dim i As Integer

        If TPSPlein Then
            Beep()
            For i = 0 To UBound(tps)
                If tps(i).Valid Then
                    If tps(i).Typ = TypeElement.Piste Or tps(i).Typ = TypeElement.texte Then
                        Select Case tps(i).Couche
                            Case TypeCouche.Comp
                                tps(i).Couche = TypeCouche.Soud
                            Case TypeCouche.Soud
                                tps(i).Couche = TypeCouche.Comp
                        End Select
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Compares the rectangle spanned by the two points with the frame HG/BD. The points are first
    ''' sorted so that xom ≤ xam and yom ≤ yam, then each coordinate is tested against the frame on
    ''' its own axis.
    ''' </summary>
    Private Function TestClick(ByVal xom As Single, ByVal yom As Single, ByVal xam As Single, ByVal yam As Single) As Clic
        Dim DroiteCoinHautGauche As Boolean
        Dim DroiteCoinBasDroit As Boolean
        Dim BasDroiteCoinBasDroit As Boolean

        Dim GaucheCoinHautGauche As Boolean
        Dim HautGaucheCoinHautGauche As Boolean
        Dim Z As Single

        If xam < xom Then
            Z = xom
            xom = xam
            xam = Z
        End If
        If yam < yom Then
            Z = yom
            yom = yam
            yam = Z
        End If

        DroiteCoinHautGauche = (xom >= HG.X And xom <= BD.X)
        HautGaucheCoinHautGauche = (yom >= HG.Y And yom <= BD.Y)

        DroiteCoinBasDroit = (xam >= HG.X And xam <= BD.X)
        BasDroiteCoinBasDroit = (yam >= HG.Y And yam <= BD.Y)

        ' All four coordinates inside means the whole rectangle lies in the frame.
        If DroiteCoinHautGauche And HautGaucheCoinHautGauche _
            And DroiteCoinBasDroit And BasDroiteCoinBasDroit Then
            Return Clic.Dedans
        End If

        ' Otherwise the first rectangle corner found inside the frame names the result, checked in
        ' the order (xom,yom), (xom,yam), (xam,yom), (xam,yam).
        If DroiteCoinHautGauche And HautGaucheCoinHautGauche Then
            Return Clic.CoinHautGauche
        End If
        If DroiteCoinHautGauche And BasDroiteCoinBasDroit Then
            Return Clic.CoinBasGauche
        End If
        If DroiteCoinBasDroit And HautGaucheCoinHautGauche Then
            Return Clic.CoinHautDroite
        End If
        If DroiteCoinBasDroit And BasDroiteCoinBasDroit Then
            Return Clic.CoinBasDroite
        End If

        ' With no corner inside, the frame's HG corner lying inside the rectangle still counts as
        ' Dedans, so a small frame drawn within a long text picks it. Example: the rectangle
        ' (0,0)–(10,5) with HG = (2,1) gives Dedans. A frame that only crosses the rectangle, with
        ' none of these corners inside, gives ACote.
        GaucheCoinHautGauche = (HG.X <= xam And HG.X >= xom)
        HautGaucheCoinHautGauche = (HG.Y <= yam And HG.Y >= yom)

        If GaucheCoinHautGauche And HautGaucheCoinHautGauche Then
            Return Clic.Dedans
        End If
        Return Clic.ACote

    End Function

    ''' <summary>
    ''' Cycles which part of the selection is Valid. Each call clears Valid and Sel on all entries,
    ''' validates the entry at PtrSuccessive, or its whole stack when IdEmp is nonzero, and moves
    ''' the pointer on, wrapping to 0. Example with IdEmp 0, 7, 7, 0: successive calls validate
    ''' entry 0, then entries 1 and 2, then entry 3, then entry 0 again. Expects tps to hold at
    ''' least one entry.
    ''' </summary>
    Public Sub ValidationSuccessive()
        Dim i As Integer
        Dim j As Integer
        Dim Id As Long
        Dim N As Integer

        ' The selection may have shrunk since the last call, so the pointer is brought back into
        ' range first.
        If PtrSuccessive > UBound(tps) Then
            PtrSuccessive = 0
        End If

        ' deselection
        For i = 0 To UBound(tps)
            tps(i).Valid = False
            j = tps(i).Ptr
            Liste(j).Sel = False
        Next

        If tps(PtrSuccessive).IdEmp = 0 Then
            tps(PtrSuccessive).Valid = True
            j = tps(PtrSuccessive).Ptr
            Liste(j).Sel = True
            PtrSuccessive += 1
        Else
            Id = tps(PtrSuccessive).IdEmp
            N = 0
            For i = 0 To UBound(tps)
                If tps(i).IdEmp = Id Then
                    tps(i).Valid = True
                    j = tps(i).Ptr
                    Liste(j).Sel = True
                    ' N ends at the highest index holding that id, so the pointer skips past the
                    ' whole stack when CopieEmpTps has placed its members side by side.
                    N = i
                End If
            Next
            PtrSuccessive = N + 1
        End If

        If PtrSuccessive > UBound(tps) Then
            PtrSuccessive = 0
        End If
    End Sub

    ''' <summary>
    ''' Appends a copy of Liste(i) to tps as a Valid entry with the given action, records i in Ptr
    ''' for Ecriture, and marks the element selected.
    ''' </summary>
    Private Sub CopieTPS(ByVal i As Integer, ByVal action As TypeAction)
        Dim N As Integer

        N = UBound(tps) + 1
        ReDim Preserve tps(N)
        tps(N).Ptr = i
        tps(N).IdEmp = Liste(i).IdEmp
        tps(N).Typ = Liste(i).Typ
        tps(N).Couche = Liste(i).Couche
        tps(N).Taille = Liste(i).Taille
        tps(N).O = Liste(i).O
        tps(N).A = Liste(i).A
        tps(N).Action = action
        tps(N).Valid = True
        tps(N).Texte = Liste(i).Texte
        tps(N).Angle = Liste(i).Angle
        Liste(i).Sel = True
        TPSPlein = True
    End Sub

    ''' <summary>
    ''' Adds a whole stack only once: if any tps entry already carries Id, nothing is added, so
    ''' several members falling in the frame do not duplicate the stack. Otherwise every Liste
    ''' element with that id is appended with Deplacer.
    ''' </summary>
    Private Sub CopieEmpTps(ByVal Id As Integer)
        Dim i As Integer
        Dim Tr As Boolean

        Tr = False
        ' deja selectionne ?
        For i = 0 To UBound(tps)
            If tps(i).IdEmp = Id Then
                Tr = True
            End If
        Next

        If Tr Then
            Exit Sub
        End If

        ' valide tout l'empilement
        For i = 0 To UBound(Liste)
            If Liste(i).IdEmp = Id Then
                CopieTPS(i, TypeAction.Deplacer)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The frame is saved too, so Coller can restore it for ClicDedans. Paste is then enabled in
    ''' both menu items, and a picture of the drawing is put on the system clipboard.
    ''' </summary>
    Public Sub Copier()
        Dim i As Integer

        If TPSPlein Then
            ' The clipboard keeps its own copy, so later changes to the selection leave it as it
            ' was. Its entries are all marked Deplacer, so a paste moves elements whole instead of
            ' stretching track ends.
            PressePapier = tps.Clone()
            For i = 0 To UBound(PressePapier)
                PressePapier(i).Action = TypeAction.Deplacer
            Next
            PressePapierPlein = True
            SHG = HG
            SBD = BD
            Form1.CollerToolStripMenuItem.Enabled = True
            Form1.CollerToolStripMenuItem1.Enabled = True
            CopierClipboard()
        End If
    End Sub

    ''' <summary>
    ''' Renders through Dessin.ClipBoard onto a white bitmap the size of PictureBox1 and places it
    ''' on the system clipboard, replacing what was there.
    ''' </summary>
    Private Sub CopierClipboard()
        Dim BoiteDessin As Bitmap
        Dim G As Graphics
        Dim taillex As Integer
        Dim tailley As Integer

        My.Computer.Clipboard.Clear()
        taillex = Form1.PictureBox1.Width
        tailley = Form1.PictureBox1.Height
        BoiteDessin = New Bitmap(taillex, tailley)
        G = Graphics.FromImage(BoiteDessin)
        G.FillRectangle(Brushes.White, New Rectangle(0, 0, taillex, tailley))
        Dessin.ClipBoard(G)
        My.Computer.Clipboard.SetImage(BoiteDessin)
        G.Dispose()
    End Sub

    ''' <summary>
    ''' Puts a fresh copy of the copied block into tps with its saved frame and marks it new, so
    ''' Ecriture will append it. A drag then starts with the first entry's O as reference. Nothing
    ''' reaches Liste until Ecriture runs, which Collage does after renumbering stacks.
    ''' </summary>
    Public Sub Coller()
        If PressePapierPlein Then
            DeSelection()
            ' A copy again, so moving the pasted block leaves the clipboard for the next paste.
            tps = PressePapier.Clone()
            TPSPlein = True
            HG = SHG
            BD = SBD

            Nouveau = True
            DeplacementEnCours = True
            CollageEnCours = True
            Deplacer(tps(0).O, True)

            Form1.DessinTout()
        End If
    End Sub

    ''' <summary>
    ''' Stacks are renumbered before writing, so the first pasted stack id becomes NId + 1 instead
    ''' of the id of the stack it was copied from.
    ''' </summary>
    Public Sub Collage()
        ChangementNid()
        Ecriture()
    End Sub

    ''' <summary>
    ''' Shifts every nonzero IdEmp by one offset, chosen so that the first nonzero id found becomes
    ''' NId + 1, which keeps the stacks apart from each other, then raises NId to the largest
    ''' result. Example: NId = 10 and ids 3, 3, 5, 0 give an offset of 8, ids 11, 11, 13, 0 and NId
    ''' = 13. Entries with id 0 stay outside any stack.
    ''' </summary>
    Private Sub ChangementNid()
        Dim i As Integer
        Dim Offset As Integer
        Dim UnIdExistant As Boolean

        If TPSPlein = False Then
            Exit Sub
        End If

        UnIdExistant = False
        For i = 0 To UBound(tps)
            If tps(i).IdEmp > 0 Then
                UnIdExistant = True
                Offset = NId + 1 - tps(i).IdEmp
                Exit For
            End If
        Next
        If UnIdExistant Then
            For i = 0 To UBound(tps)
                If tps(i).IdEmp > 0 Then
                    tps(i).IdEmp = tps(i).IdEmp + Offset
                    If tps(i).IdEmp > NId Then
                        NId = tps(i).IdEmp
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Deletes the valid entries by setting their Liste Typ to Aucun instead of removing them, so
    ''' Liste indices, and the Ptr values that refer to them, stay unchanged. The whole tps and the
    ''' frame are kept for AnnulerSupprimer.
    ''' </summary>
    Public Sub Supprimer()
        Dim i As Integer
        Dim N As Integer

        If TPSPlein Then
            ' Supr takes the array itself. DeSelection below then gives tps a new empty array, so
            ' Supr keeps the deleted entries.
            Supr = tps
            SuprPlein = True
            SHG = HG
            SBD = BD
            For i = 0 To UBound(tps)
                N = tps(i).Ptr
                If tps(i).Valid Then
                    Liste(N).Typ = TypeElement.Aucun
                End If
            Next
            DeSelection()
            Form1.DessinTout()
            Form1.AnnulerSupprimerToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Undoes the last Supprimer. The saved entries go back into tps with Nouveau False, so
    ''' Ecriture overwrites each Liste(Ptr) and restores its former Typ, and the restored elements
    ''' are then shown selected. Only one level of undo exists, because SuprPlein is cleared.
    ''' </summary>
    Public Sub AnnulerSupprimer()
        Dim i As Integer
        Dim N As Integer

        If SuprPlein = False Then
            Exit Sub
        End If

        DeSelection()

        tps = Supr
        TPSPlein = True
        HG = SHG
        BD = SBD

        Nouveau = False
        Ecriture()

        For i = 0 To UBound(tps)
            N = tps(i).Ptr
            Liste(N).Sel = True
        Next

        Form1.DessinTout()

        SuprPlein = False
        Form1.AnnulerSupprimerToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Empties tps, whose UBound becomes -1, drops the drag and paste flags and unmarks every Liste
    ''' element. HG/BD keep their old values, but ClicDedans ignores them once TPSPlein is False.
    ''' </summary>
    Public Sub DeSelection()
        Dim i As Integer
        TPSPlein = False
        ReDim tps(-1)
        DeplacementEnCours = False
        CollageEnCours = False
        For i = 0 To UBound(Liste)
            Liste(i).Sel = False
        Next
    End Sub

    ''' <summary>
    ''' True only when something is selected and V.MO lies inside the frame, edges included.
    ''' </summary>
    Public Function ClicDedans() As Boolean
        If Not TPSPlein Then
            Return False
        End If
        If V.MO.X >= HG.X And V.MO.X <= BD.X _
            And V.MO.Y >= HG.Y And V.MO.Y <= BD.Y Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Works on the valid text entry. An empty text from the dialog leaves the entry unchanged.
    ''' </summary>
    Public Sub EditerTexte()
        Dim i As Integer
        ' i stops at the first entry that is both Valid and text, the case ValidationMenus
        ' requires before it enables this command.
        For i = 0 To UBound(tps)
            If tps(i).Valid And tps(i).Typ = TypeElement.texte Then Exit For
        Next
        FrmTexte.Texte = tps(i).Texte
        FrmTexte.Taillemm = tps(i).Taille
        FrmTexte.ShowDialog()
        If FrmTexte.Texte <> "" Then
            tps(i).Texte = FrmTexte.Texte
            tps(i).Taille = FrmTexte.Taillemm
            ' A is recomputed from the new text and size, so the O–A rectangle that Selection
            ' tests follows the edited text.
            CalculRectangleTexte(tps(i))
        End If
        Form1.PictureBox1.Update()
    End Sub


#Region "Creation"
    ''' <summary>
    ''' Each Creation method replaces tps with new entries at (0,0), marks them new and starts a
    ''' drag from (0,0), so the first Deplacer step moves them by the full value
    ''' V.PointDeGrilleProche returns. Example: a return of (12,8) gives a delta of (12,8), and the
    ''' entries land there. This one makes a circle on layer Serig.
    ''' </summary>
    Public Sub CreationRond()
        ReDim tps(0)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.Rond
        tps(0).Couche = TypeCouche.Serig
        tps(0).Taille = TaillePastilleCourante
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True

        tps(0).O.X = 0
        tps(0).O.Y = 0
        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Both ends start on the same grid point and the action is EtirerFin, so later Deplacer steps
    ''' move only A and the track stretches from a fixed O.
    ''' </summary>
    Public Sub CreationPiste(ByVal mo As PointF)
        Dim MoG As PointF

        MoG = V.PointDeGrilleProche(mo)

        ReDim tps(0)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.Piste
        tps(0).Couche = CoucheCourante
        tps(0).Taille = TaillePisteCourante
        tps(0).Action = TypeAction.EtirerFin
        tps(0).Valid = True

        tps(0).O = MoG
        tps(0).A = MoG

        tps(0).Angle = TypeAngle.A0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True

        Deplacer(MoG, True)
    End Sub

    ''' <summary>
    ''' A pad is made as two entries at the same point, outside any stack: the pad and a Trou sized
    ''' from TailleTrouCourant, so they move together while placed.
    ''' </summary>
    Public Sub CreationPastilleR()
        ReDim tps(1)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.PastilleR
        tps(0).Couche = TypeCouche.CompSoud
        tps(0).Taille = TaillePastilleCourante
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0

        tps(1).IdEmp = 0
        tps(1).Typ = TypeElement.Trou
        tps(1).Couche = TypeCouche.CompSoud
        tps(1).Taille = TailleTrouCourant
        tps(1).Action = TypeAction.Deplacer
        tps(1).Valid = True
        tps(1).O.X = 0
        tps(1).O.Y = 0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Same pad-plus-Trou pair as CreationPastilleR, with a PastilleC pad.
    ''' </summary>
    Public Sub CreationPastilleC()
        ReDim tps(1)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.PastilleC
        tps(0).Couche = TypeCouche.CompSoud
        tps(0).Taille = TaillePastilleCourante
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0

        tps(1).IdEmp = 0
        tps(1).Typ = TypeElement.Trou
        tps(1).Couche = TypeCouche.CompSoud
        tps(1).Taille = TailleTrouCourant
        tps(1).Action = TypeAction.Deplacer
        tps(1).Valid = True
        tps(1).O.X = 0
        tps(1).O.Y = 0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Same pad-plus-Trou pair as CreationPastilleR, with a PastilleO pad.
    ''' </summary>
    Public Sub CreationPastilleO()
        ReDim tps(1)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.PastilleO
        tps(0).Couche = TypeCouche.CompSoud
        tps(0).Taille = TaillePastilleCourante
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0

        tps(1).IdEmp = 0
        tps(1).Typ = TypeElement.Trou
        tps(1).Couche = TypeCouche.CompSoud
        tps(1).Taille = TailleTrouCourant
        tps(1).Action = TypeAction.Deplacer
        tps(1).Valid = True
        tps(1).O.X = 0
        tps(1).O.Y = 0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Same pad-plus-Trou pair as CreationPastilleR, with a PastilleRect pad.
    ''' </summary>
    Public Sub CreationPastilleRect()
        ReDim tps(1)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.PastilleRect
        tps(0).Couche = TypeCouche.CompSoud
        tps(0).Taille = TaillePastilleCourante
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0

        tps(1).IdEmp = 0
        tps(1).Typ = TypeElement.Trou
        tps(1).Couche = TypeCouche.CompSoud
        tps(1).Taille = TailleTrouCourant
        tps(1).Action = TypeAction.Deplacer
        tps(1).Valid = True
        tps(1).O.X = 0
        tps(1).O.Y = 0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' A lone Trou on layer CompSoud, like the one placed under each pad.
    ''' </summary>
    Public Sub CreationTrou()
        ReDim tps(0)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.Trou
        tps(0).Couche = TypeCouche.CompSoud
        tps(0).Taille = TailleTrouCourant
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Takes the text and size from FrmTexte, which must be filled first, and computes A with
    ''' CalculRectangleTexte before the drag starts.
    ''' </summary>
    Public Sub CreationTexte()
        ReDim tps(0)
        tps(0).IdEmp = 0
        tps(0).Typ = TypeElement.texte
        tps(0).Couche = CoucheCourante
        tps(0).Taille = FrmTexte.Taillemm
        tps(0).Action = TypeAction.Deplacer
        tps(0).Valid = True
        tps(0).O.X = 0
        tps(0).O.Y = 0
        tps(0).Texte = FrmTexte.Texte
        tps(0).Angle = TypeAngle.A0
        CalculRectangleTexte(tps(0))

        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(New PointF(0, 0), True)
    End Sub

    ''' <summary>
    ''' Unlike the other Creation methods it builds nothing: tps must already hold the entries, and
    ''' the drag starts from the first entry's O.
    ''' </summary>
    Public Sub CreationComposant()
        Nouveau = True
        TPSPlein = True
        DeplacementEnCours = True
        Deplacer(tps(0).O, True)
    End Sub
#End Region

#Region "Texte"
    ''' <summary>
    ''' Estimated width of 1.1 times the size per character; "ABC" at size 2 gives 6.6, and an empty
    ''' string gives 0.
    ''' </summary>
    Private Function LargeurTexte(ByVal texte As String, ByVal taille As Single) As Single
        Return 1.1 * taille * Len(texte)
    End Function

    ''' <summary>
    ''' Sets A from O so that the rectangle measures the width by a height of size + 0.4, turned by
    ''' Angle. Example: "ABC" at size 2 with O = (0,0) gives A = (6.6, 2.4) for A0 and (2.4, -6.6)
    ''' for A90. Any other Angle leaves A unchanged.
    ''' </summary>
    Private Sub CalculRectangleTexte(ByRef e As StrucSelection)
        Dim t As Single
        Dim h As Single
        t = LargeurTexte(e.Texte, e.Taille)
        h = e.Taille + 0.4
        Select Case e.Angle
            Case TypeAngle.A0
                e.A.X = e.O.X + t
                e.A.Y = e.O.Y + h
            Case TypeAngle.A90
                e.A.X = e.O.X + h
                e.A.Y = e.O.Y - t
            Case TypeAngle.A180
                e.A.X = e.O.X - t
                e.A.Y = e.O.Y - h
            Case TypeAngle.A270
                e.A.X = e.O.X - h
                e.A.Y = e.O.Y + t
        End Select
    End Sub
#End Region

#Region "Information"
    ''' <summary>
    ''' Shows one message box per valid entry. Pads, circles and holes report twice Taille, while
    ''' tracks and text report Taille itself, with at most two decimals; a hole with Taille 0.8
    ''' shows 1.6.
    ''' </summary>
    Public Sub MenuInformation()
        Dim msg As String
        Dim tailletxt As String
        Dim tailleD As String
        Dim tailleC As String
        Dim i As Integer

        msg = ""

        If TPSPlein Then
            For i = 0 To UBound(tps)
                If tps(i).Valid Then
                    tailleD = Format(tps(i).Taille * 2, "#0.##")
                    Select Case tps(i).Typ
                        Case TypeElement.PastilleC
                            msg = "Pastille carrée" & tailleD & "mm de coté"
                        Case TypeElement.PastilleO
                            msg = "Pastille ovale" & tailleD & "mm (dimension la plus petite)"
                        Case TypeElement.PastilleR
                            msg = "Pastille Ronde" & tailleD & "mm de diamètre"
                        Case TypeElement.PastilleRect
                            msg = "Pastille Rectangulaire" & tailleD & "mm (dimension la plus petite)"
                        Case TypeElement.Piste
                            tailleC = Format(tps(i).Taille, "#0.##")
                            msg = "Piste largeur :" & tailleC & "mm"
                        Case TypeElement.Rond
                            msg = "Cercle diamètre :" & tailleD & "mm"
                        Case TypeElement.Trou
                            msg = "Trou diamètre :" & tailleD & "mm"
                        Case TypeElement.texte
                            tailletxt = Format(tps(i).Taille, "#0.##")
                            msg = "Texte hauteur :" & tailletxt & "mm"
                    End Select
                    MsgBox(msg, MsgBoxStyle.OkOnly, "Information")
                End If
            Next
        End If
    End Sub
#End Region

#Region "Placement"
    ''' <summary>
    ''' The first call starts a track at V.MO. While FlagTraceOn stays set, each later call writes
    ''' the current track and then starts the next one at V.MO, so the tracks chain.
    ''' </summary>
    Public Sub PlacementPiste()
        With V
            If Not .FlagTraceOn Then
                .FlagTraceOn = True
                CreationPiste(.MO)
            Else
                Ecriture()
                CreationPiste(.MO)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the current tps, appending it when a Creation method has set Nouveau.
    ''' </summary>
    Public Sub PlacementElement()
        Ecriture()
    End Sub

    ''' <summary>
    ''' Gives every entry the same new stack id, NId + 1, before writing, so the placed group is
    ''' later selected and moved as one stack. Example: NId = 4 gives every entry the id 5.
    ''' </summary>
    Public Sub PlacementElementComposite()
        Dim i As integer
        NId += 1
        For i=0 To Ubound(tps)
            tps(i).IdEmp = NId
        Next
        Ecriture()
    End Sub

    ''' <summary>
    ''' When FrmTexte.PasInc is not -1, its value is appended to FrmTexte.Texte and then
    ''' incremented, which numbers successive placements: the text "R" with PasInc 1 gives "R1",
    ''' then "R2".
    ''' </summary>
    Public Sub PlacementTexte()
        If Not FrmTexte.PasInc = -1 Then
            tps(0).Texte = FrmTexte.Texte & Trim(FrmTexte.PasInc)
            FrmTexte.PasInc += 1
        End If
        Ecriture()
    End Sub

    Public Sub NeFaitRien()

    End Sub

#End Region

End Class
