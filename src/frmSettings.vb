Imports Syvoza.slTools

Public Class frmSettings

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Only whole hours 1 to 23 pass; 0 is rejected.
        If Not cTools.IsInteger(Me.txtHeure.Text) OrElse CInt(Me.txtHeure.Text) >= 24 OrElse CInt(Me.txtHeure.Text) <= 0 Then
            SyvozaMessage.Show("L'heure saisie est invalide. Elle doit être un entier entre 1 et 23", "Erreur de saisie")
            ' None keeps the dialog open.
            Me.DialogResult = Windows.Forms.DialogResult.None
        Else
            ' Set here rather than on btOK: Mono closes a modal dialog as soon as OK is set.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        My.Settings.Save()

    End Sub

End Class
