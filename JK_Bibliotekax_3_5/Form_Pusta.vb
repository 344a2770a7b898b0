Public Class Form_Pusta

    ''' <summary>
    ''' The form's extra parameters, each a String() {label, default}, shown and stored by the
    ''' options window.
    ''' </summary>
    Public DGV_Par_Dodatkowe As New ArrayList

    Private Sub _Form_Opcje_Click(sender As Object, e As EventArgs) Handles _Form_Opcje.Click
        Dim Opcje As New Form_Opcje(Me)
        Opcje.ShowDialog()
    End Sub

End Class
