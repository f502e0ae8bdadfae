' Helpers that run every test body on one background STA thread and drive Form1 as a user would.
' Sur queues work to that thread and blocks until it ends, rethrowing any failure on the caller's
' thread, while F, Depart and Element prepare the window and the board. Souris, Touche and
' Evenement raise the protected On... event methods through reflection, with positions given in mm
' and turned into pixels by V.PixelP. Repondre and Message answer modal windows from a timer armed
' before the call that opens them.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Banc d'essai : chaque test passe par un seul fil d'interface, joue la souris, le clavier et les
''' menus de Form1 comme l'utilisateur, et répond aux fenêtres modales.
''' </summary>
Friend Module Banc
    Private ReadOnly Travaux As New BlockingCollection(Of Action)
    Private Fil As Thread

    ''' <summary>
    ''' The thread is created once, under a lock so parallel callers start only one; as the only
    ''' consumer of Travaux it runs queued jobs one at a time, which keeps all forms on a single
    ''' thread.
    ''' </summary>
    Sub Sur(ByVal Travail As Action)
        SyncLock Travaux
            If Fil Is Nothing Then
                Fil = New Thread(Sub()
                                     For Each t As Action In Travaux.GetConsumingEnumerable()
                                         t()
                                     Next
                                 End Sub)
                ' Windows Forms and its modal dialogs need a single-threaded apartment, and as a
                ' background thread it does not keep the process alive.
                Fil.SetApartmentState(ApartmentState.STA)
                Fil.IsBackground = True
                Fil.Start()
            End If
        End SyncLock
        ' The exception is captured on the worker and rethrown here with its original stack, so an
        ' assertion failing inside the job fails the calling test.
        Dim Erreur As ExceptionDispatchInfo = Nothing
        Dim Fini As New ManualResetEventSlim
        Travaux.Add(Sub()
                        Try
                            Travail()
                        Catch ex As Exception
                            Erreur = ExceptionDispatchInfo.Capture(ex)
                        End Try
                        Fini.Set()
                    End Sub)
        Fini.Wait()
        If Erreur IsNot Nothing Then Erreur.Throw()
    End Sub

    Function F() As Form1
        ' Every test reuses the default instance, and showing it the first time runs Form1_Load.
        Dim Fenetre As Form1 = Global.TCI.My.MyProject.Forms.Form1
        If Not Fenetre.Visible Then Fenetre.Show()
        Return Fenetre
    End Function

    ' planche vide, sans outil ni sélection, dans l'état du démarrage
    Sub Depart()
        ' Cleared first so the New click below passes SauvegardeFaite without a prompt.
        Fichier.SauvegardeAFaire = False
        V.PasDeGrillemm = New PointF(V.Feuille.X / 40, V.Feuille.Y / 25.4)
        V.ResterSurGrille = False
        V.GrilleVisible = True
        F.GrilleVisibleToolStripMenuItem.Checked = True
        F.MenuCoucheComposant.Checked = True
        F.MenuCoucheSoudure.Checked = True
        F.MenuCoucheSerig.Checked = True
        ' Clicking the Comp item makes it the current layer and unchecks the two others.
        F.CoucheComposantToolStripMenuItem.PerformClick()
        F.NouveauToolStripMenuItem.PerformClick()
    End Sub

    ' ajoute un élément à la planche, comme le ferait la lecture d'un fichier
    Sub Element(ByVal Typ As TypeElement, ByVal Couche As TypeCouche, ByVal Taille As Single, ByVal O As PointF, ByVal A As PointF, Optional ByVal Id As Integer = 0, Optional ByVal Texte As String = "", Optional ByVal Angle As TypeAngle = TypeAngle.A0)
        ' Appends one entry with ReDim Preserve; an empty Liste has UBound -1, so the first
        ' element lands at index 0.
        Dim i As Integer = UBound(Liste) + 1
        ReDim Preserve Liste(i)
        Liste(i).IdEmp = Id
        Liste(i).Typ = Typ
        Liste(i).Couche = Couche
        Liste(i).Taille = Taille
        Liste(i).O = O
        Liste(i).A = A
        Liste(i).Texte = Texte
        Liste(i).Angle = Angle
        ' NId is raised to the largest Id added, the value checked after a file is read back.
        If Id > Selection.NId Then Selection.NId = Id
    End Sub

    Function P(ByVal x As Single, ByVal y As Single) As PointF
        Return New PointF(x, y)
    End Function

    Sub Souris(ByVal Quoi As String, ByVal x As Single, ByVal y As Single, Optional ByVal Bouton As MouseButtons = MouseButtons.Left)
        ' OnMouseDown and the like are protected on Control, so they are reached through
        ' reflection, and they raise the PictureBox1 handlers of Form1.
        Dim Pix As Point = V.PixelP(P(x, y))
        GetType(Control).GetMethod("On" & Quoi, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F.PictureBox1, {New MouseEventArgs(Bouton, 1, Pix.X, Pix.Y, 0)})
    End Sub

    Sub Clic(ByVal x As Single, ByVal y As Single)
        ' A move with no button first updates V.MCur without redrawing, as a real pointer would
        ' before a click.
        Souris("MouseMove", x, y, MouseButtons.None)
        Souris("MouseDown", x, y)
        Souris("MouseUp", x, y)
    End Sub

    Sub Glisser(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        ' There are no intermediate moves: one MouseMove carries the whole drag.
        Souris("MouseDown", x1, y1)
        Souris("MouseMove", x2, y2)
        Souris("MouseUp", x2, y2)
    End Sub

    Sub Touche(ByVal Quoi As String, ByVal k As Keys)
        GetType(Control).GetMethod("On" & Quoi, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {New KeyEventArgs(k)})
    End Sub

    Sub Evenement(ByVal c As Object, ByVal Quoi As String)
        c.GetType().GetMethod("On" & Quoi, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' couleur du dessin au point (x, y) en mm
    Function Couleur(ByVal x As Single, ByVal y As Single) As Integer
        Dim Pix As Point = V.PixelP(P(x, y))
        ' Reads the last image drawn by DessinTout, so it reflects the state after the latest
        ' redraw.
        Return CType(F.PictureBox1.Image, Bitmap).GetPixel(Pix.X, Pix.Y).ToArgb()
    End Function

    ' la prochaine fenêtre modale reçoit Reponse, qui la remplit et la ferme
    Sub Repondre(ByVal Reponse As Action(Of Form))
        ' A Windows Forms timer ticks only while a message loop runs, here the loop of the modal
        ' window itself; it polls every 50 ms for a visible modal form and stops after handing the
        ' first one to Reponse.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim Dessus As Form = Nothing
                               For Each d As Form In Application.OpenForms
                                   ' When several modal forms are visible, the last one in
                                   ' OpenForms is kept.
                                   If d.Modal And d.Visible Then Dessus = d
                               Next
                               If Dessus Is Nothing Then Exit Sub
                               t.Stop()
                               Reponse(Dessus)
                           End Sub
        t.Start()
    End Sub

    ' ferme la prochaine boîte de message et renvoie son texte
    Function Message(ByVal Action As Action) As String
        Dim Texte As String = Nothing
        Repondre(Sub(d)
                     ' The text is read from a private field of the message box form before the
                     ' form is closed.
                     Texte = CStr(d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d))
                     d.Close()
                 End Sub)
        ' Repondre is armed before Action runs, since the box blocks Action until it closes; Texte
        ' stays Nothing if Action shows no box.
        Action()
        Return Texte
    End Function
End Module
