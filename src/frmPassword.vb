Public Class frmPassword
    Private msModuleName As String = "frmPassword"
    Private mbOK As Boolean = False

    ''' <summary>
    ''' Guards server administration. The program holds no administrator password, so no entry is
    ''' accepted and the function returns False.
    ''' </summary>
    Public Function LoadTheForm(ByRef CallingForm As Form) As Boolean
        Try
            mbOK = False
            txtPassword.Text = ""
            TranslateMyControl(Label_Password, Me)
            Me.ShowDialog(CallingForm)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return mbOK
    End Function

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        MsgBox(IIf(gsLangage = "English", "Invalid password", "Mot de passe invalide"))
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
