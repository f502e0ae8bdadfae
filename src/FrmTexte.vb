''' <summary>
''' Dialog that edits a text and a size; the caller sets Texte and Taillemm before showing it and
''' reads Texte, Taillemm and PasInc after it closes, where an empty Texte means cancelled or
''' nothing typed.
''' </summary>
Public Class FrmTexte

    Public Taillemm As Single
    Public Texte As String
    Public PasInc As Integer

    Private Sub FrmTexte_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Third item is the fallback when no item matches Taillemm.
        ComboTaille.Text = ComboTaille.Items(2)
        ' -1 means no automatic increment, and stays so on cancel or empty text.
        PasInc = -1

        TextBox1.Text = Texte

        Dim i As Integer
        For i = 0 To Me.ComboTaille.Items.Count - 1
            If Val(Me.ComboTaille.Items(i)) = Taillemm Then
                Me.ComboTaille.SelectedIndex = i
            End If
        Next

        TextBox1.Select()
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click

        ' Empty text leaves Taillemm and PasInc unchanged.
        If Me.TextBox1.Text <> "" Then
            Taillemm = Val(ComboTaille.Text)

            If CBIncAuto.Checked = True Then
                PasInc = Val(TBN.Text)
            Else
                PasInc = -1
            End If

        End If

        Texte = RetirerDoubleCote(TextBox1.Text)
        Me.Close()
    End Sub

    Private Sub BtnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAnnuler.Click
        Texte = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies every character except Chr(34), so ab"c" becomes abc.
    ''' </summary>
    Private Function RetirerDoubleCote(ByVal c As String) As String
        If c = "" Then Return ""
        Dim ch, cstring As String
        cstring = ""
        For i = 1 To Len(c)
            ch = Mid(c, i, 1)
            If ch <> Chr(34) Then cstring = cstring & ch
        Next
        Return cstring
    End Function
End Class
