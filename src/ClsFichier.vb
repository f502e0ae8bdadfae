Public Class ClsFichier
    Public NomFichier As String
    ''' <summary>
    ''' Cleared at the end of Ecriture, once the list has been written.
    ''' </summary>
    Public SauvegardeAFaire As Boolean
    ''' <summary>
    ''' Lecture accepts both the version 3 and version 4 headers, but Ecriture only ever writes the
    ''' version 4 ones.
    ''' </summary>
    Private EnteteTCI3 As String = "TCI 3"
    Private EnteteEMP3 As String = "EMP 3"
    Private EnteteTCI4 As String = "TCI 4"
    Private EnteteEMP4 As String = "EMP 4"
    Public Sub Ecriture()
        Dim i As Integer, Extension As String
        ' With an empty list the method returns before opening anything, so no file is written and
        ' SauvegardeAFaire keeps its value.
        If UBound(Liste) = -1 Then Exit Sub
        ' The type comes from the last three characters of the name, upper-cased. Any extension
        ' other than TCI or EMP gets no header line, and Lecture then rejects that file.
        Extension = UCase(Right(NomFichier, 3))
        FileOpen(1, NomFichier, OpenMode.Output)
        Select Case Extension
            Case "TCI"
                WriteLine(1, EnteteTCI4)
            Case "EMP"
                WriteLine(1, EnteteEMP4)
        End Select
        ' The grid step is the first record after the header. Lecture reads it back into V, while
        ' LectureEMPOK reads it and discards it.
        WriteLine(1, V.PasDeGrillemm.X, V.PasDeGrillemm.Y)
        For i = 0 To UBound(Liste)
            ' Elements of type Aucun are skipped, so they do not survive a save and reload.
            If Liste(i).Typ <> TypeElement.Aucun Then
                If Liste(i).Texte Is Nothing Then Liste(i).Texte = ""
                ' The ten fields are written in the order that Lecture and LectureEMPOK read them
                ' back, so any change here must be made in all three places.
                WriteLine(1, Liste(i).IdEmp, Liste(i).Typ, Liste(i).Couche, Liste(i).Taille, Liste(i).O.X, Liste(i).O.Y, Liste(i).A.X, Liste(i).A.Y, Liste(i).Texte, Liste(i).Angle)
            End If
        Next i
        FileClose(1)
        SauvegardeAFaire = False
    End Sub
    Public Sub Lecture()
        Dim i As Integer
        Dim a As String
        Dim txt As String
        Try
            ' ouverture du fichier
            FileOpen(1, NomFichier, OpenMode.Input)
            Input(1, txt)
            If Not (txt = EnteteTCI3 Or txt = EnteteEMP3 Or txt = EnteteTCI4 Or txt = EnteteEMP4) Then
                a = "Type de Fichier incorrect," & vbNewLine
                a = a & "lecture impossible !"
                MsgBox(a, MsgBoxStyle.Critical)
                FileClose(1)
                Exit Sub
            End If
            Input(1, V.PasDeGrillemm.X)
            Input(1, V.PasDeGrillemm.Y)
            ' The list is grown by one slot after each record. Reading 3 elements leaves UBound 3,
            ' with the last slot left at default values.
            ReDim Liste(0)
            ' Starting from 0, NId ends as the largest IdEmp in the file.
            Selection.NId = 0
            i = 0
            While Not EOF(1)
                Input(1, Liste(i).IdEmp)
                Input(1, Liste(i).Typ)
                Input(1, Liste(i).Couche)
                Input(1, Liste(i).Taille)
                Input(1, Liste(i).O.X)
                Input(1, Liste(i).O.Y)
                Input(1, Liste(i).A.X)
                Input(1, Liste(i).A.Y)
                Input(1, Liste(i).Texte)
                Input(1, Liste(i).Angle)
                If Selection.NId < Liste(i).IdEmp Then
                    Selection.NId = Liste(i).IdEmp
                End If
                i = i + 1
                ReDim Preserve Liste(i)
            End While
            FileClose(1)
        Catch ex As IO.FileNotFoundException
            MsgBox("Fichier Introuvable!", MsgBoxStyle.Exclamation)
        Catch
            ' The file is closed, the half-read list dropped and the real error shown.
            FileClose(1)
            ReDim Liste(-1)
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    Function ExtractionNomFichier(ByVal nomlong As String) As String
        Dim i As Integer
        ' For "C:\a\b.tci" (or "/a/b.tci") this gives 5, so the name is "b.tci". With no separator
        ' it gives 0 and the whole string is returned.
        i = InStrRev(Replace(nomlong, "/", "\"), "\")
        ExtractionNomFichier = Mid(nomlong, i + 1)
    End Function
    Function ExtractionChemin(ByVal nomlong As String) As String
        Dim i As Integer
        ' With no separator the path is empty. Otherwise it keeps the trailing separator.
        i = InStrRev(Replace(nomlong, "/", "\"), "\")
        ExtractionChemin = Left(nomlong, i)
    End Function
    Public Function LectureEMPOK() As Boolean
        Dim i As Integer, fic As String
        Dim a As String
        Dim t As Single
        Dim txt As String
        Try
            ' The component file is built from CheminComposants, the chosen folder and the chosen
            ' component name, with a ".Emp" extension.
            fic = CheminComposants & Form1.ComboDossier.Text & "\" & Form1.ComboEmp.Text & ".Emp"
            ' ouverture du fichier
            FileOpen(1, fic, OpenMode.Input)
            Input(1, txt)
            ' Only component headers are accepted here, so a TCI drawing cannot be loaded as a
            ' component.
            If Not (txt = EnteteEMP3 Or txt = EnteteEMP4) Then
                a = "Type de Fichier incorrect," & vbNewLine
                a = a & "lecture impossible !"
                MsgBox(a, MsgBoxStyle.Critical)
                FileClose(1)
                ' Leaving here returns False, the default value of the function.
                Exit Function
            End If
            ' The grid step is read twice into the same variable only to move past it.
            Input(1, t)
            Input(1, t)
            ReDim tps(0)
            i = 0
            While Not EOF(1)
                Input(1, tps(i).IdEmp)
                Input(1, tps(i).Typ)
                Input(1, tps(i).Couche)
                Input(1, tps(i).Taille)
                Input(1, tps(i).O.X)
                Input(1, tps(i).O.Y)
                Input(1, tps(i).A.X)
                Input(1, tps(i).A.Y)
                Input(1, tps(i).Texte)
                Input(1, tps(i).Angle)
                ' Each loaded element is flagged as valid and to be moved. As in Lecture, tps ends
                ' with one extra default slot.
                tps(i).Action = TypeAction.Deplacer
                tps(i).Valid = True
                i = i + 1
                ReDim Preserve tps(i)
            End While
            FileClose(1)
            LectureEMPOK = True
        Catch
            FileClose(1)
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            LectureEMPOK = False
            Exit Function
        End Try
    End Function
End Class
