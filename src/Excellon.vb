Module Excellon
  ' -------------- Création d'un fichier EXCELLON ("outils pour percer") -----------------
  Private ListeTrou() As Trou = {}

  Private Structure Trou
    Public Taille As Single
    Public Tcode As String      'code commande de Tx
  End Structure

  Public Sub FichierExcellon()
    Dim TC As Integer
    Dim i As Integer

    ' ------------ Fait la liste de tous les trous ------------------------------------
    ReDim ListeTrou(-1)   ' liste vidée à chaque fichier
    For i = 0 To UBound(Liste)
      ' Each distinct hole size is stored once, in order of first appearance.
      If Liste(i).Typ = TypeElement.Trou Then CompareTaille(ListeTrou, i)   ' Cas d'un trou
    Next i


    ' ------------ Création du fichier DRL --------------------------------------------
    TC = 1
    ' The array starts as {}, so UBound returns -1 when the board has no holes.
    If UBound(ListeTrou) = -1 Then                ' pas d'élément ?
      Dim MS As String = "Le circuit ne contient pas de trous," & vbCrLf
      MS &= "donc, pas de fichier de perçage !"
      MsgBox(MS)
      Exit Sub
    End If

    ' Tools are numbered T1, T2 and so on in the order the sizes were found.
    For i = 0 To UBound(ListeTrou) ' Donne les "T code"
      ListeTrou(i).Tcode = "T" & LTrim(CStr(TC))
      TC += 1
    Next i

    ' The last three characters of the file name are replaced, so this assumes a three-letter
    ' extension.
    Dim NFD As String = Left(Fichier.NomFichier, Len(Fichier.NomFichier) - 3) & "drl"
    FileOpen(1, NFD, OpenMode.Output)               ' Ouvre le fichier texte
    PrintLine(1, "M48")                             ' M48 : début de l'en-tête
    PrintLine(1, "METRIC,LZ")                       '  METRIC => tout en millimètres    LZ => on travaille en "zéro"

    Dim S As String       ' Ss chaine
    Dim ss As String
    For i = 0 To UBound(ListeTrou) ' Définit les "T code" à utiliser
      ' Taille is doubled for the tool diameter, so 0.4 is written as "0.800".
      ss = V.Format3p3(ListeTrou(i).Taille * 2)   ' ss = nouvelle chaine (diamètre trou)
      PrintLine(1, ListeTrou(i).Tcode & "C," & ss)            'Définit le n°outil
    Next i   ' pour tous les outils (trous)
    PrintLine(1, "M95")             ' fin de l'en-tète
    PrintLine(1, "M47, debut perçage")
    PrintLine(1, "G05")           ' mode perçage
    PrintLine(1, "M71")           ' mode métrique
    S = ""
    For i = 0 To UBound(Liste)   ' donne les X, Y des trous
      If Liste(i).Typ = TypeElement.Trou Then    ' Cas d'un trou
        ss = Tcode(ListeTrou, i)
        ' S starts empty, so the first hole always prints its tool. After that, consecutive holes
        ' of the same size share one tool line.
        If ss <> S Then  ' changement d'outil (si même taille de trous à la suite, on ne change pas)
          S = ss
          PrintLine(1, S)           ' Tx d'abord
        End If
        PrintLine(1, XoYo(i))  ' puis les coordonnées "X...Y..."
      End If
    Next i
    PrintLine(1, "M30")    ' Fin du perçage
    FileClose(1)
    MsgBox("Le fichier de perçage a été créé")
  End Sub

  ' trouver une taille de trou identique
  Private Sub CompareTaille(ByRef tb() As Trou, ByVal i As Integer)
    Dim j As Integer

    ' --- existe-t-il l'épaisseur demandée ?
    For j = 0 To UBound(tb)
      ' Sizes must match exactly as Single values, so slightly different sizes get separate tools.
      If Liste(i).Taille = tb(j).Taille Then Exit Sub
    Next j

    ' --- l'épaisseur demandée est inconnue, on la crée :
    j = UBound(tb) + 1
    ' tb is ByRef, so the caller's list grows by one entry per new size.
    ReDim Preserve tb(j)
    tb(j).Taille = Liste(i).Taille    'donne la largeur du trou cherché

  End Sub

  ' Donne le X et le Y d'un perçage
  Private Function XoYo(ByVal i As Integer) As String
    Dim x As String = V.Format3p3(Liste(i).O.X)
    ' Y is measured from the bottom of the sheet. With Feuille.Y = 100 and O.Y = 30, the output is
    ' Y70.000.
    Dim y As Single = V.Feuille.Y - Liste(i).O.Y
    Dim y2 As String = V.Format3p3(y)
    XoYo = "X" & x & "Y" & y2  ' Donne les X, Y des trous
  End Function

  ' Donne le code d'un trou (pour changement d'outil)
  Private Function Tcode(ByVal tb() As Trou, ByVal i As Integer) As String
    If UBound(tb) = -1 Then Return ""
    Dim j As Integer
    For j = 0 To UBound(tb)
      If Liste(i).Taille = tb(j).Taille Then
        Return tb(j).Tcode      'Retourne le code du Trou (de Tx)
      End If
    Next
    Return ""
  End Function

End Module
