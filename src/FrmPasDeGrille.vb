''' <summary>
''' Edits the X and Y values of V.PasDeGrillemm: loading shows the current pair, OK checks and
''' stores both, and Annuler closes without storing anything.
''' </summary>
Public Class FrmPasDeGrille

    Private Sub BTNOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTNOK.Click

        ' Val reads only a period as the decimal point, so "2,5" would give 2 without this swap.
        TBX.Text = Replace(TBX.Text, ",", ".")
        TBY.Text = Replace(TBY.Text, ",", ".")
        Dim X As Single = Val(TBX.Text)
        Dim Y As Single = Val(TBY.Text)

        ' Both values must lie within 0.2 to 10; non-numeric text gives 0 and is rejected.
        If X < 0.2 Or X > 10 Or Y < 0.2 Or Y > 10 Then
            MsgBox("valeur incorrecte")
            Exit Sub
        End If

        V.PasDeGrillemm.X = X
        V.PasDeGrillemm.Y = Y
        Me.Close()
    End Sub

    Private Sub FrmPasDeGrille_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TBX.Text = V.PasDeGrillemm.X
        TBY.Text = V.PasDeGrillemm.Y
    End Sub

    Private Sub BTnAnnuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTnAnnuler.Click
        Me.Close()
    End Sub
End Class
