''' <summary>
''' Restores the form's saved position when it loads and saves it again when it closes. A failure
''' while restoring is logged, so the form still opens.
''' </summary>
Public Class frmClearviewToAcomba
    Private msModuleName As String = "frmClearviewToAcomba"
    Private Sub frmClearviewToAcomba_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormPosition(Me)
    End Sub

    Private Sub frmClearviewToAcomba_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            LoadFormPosition(Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmClearviewToAcomba_Load", ex.Message, Erl)
        End Try
    End Sub
End Class
