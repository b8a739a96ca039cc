''' <summary>
''' Restores this form's saved window position when it loads and saves it when it closes, so it
''' reopens where it was left.
''' </summary>
Public Class frmClearviewTransfers
    Private msModuleName As String = ("frmClearviewTransfers")

    Private Sub frmClearviewTransfers_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveFormPosition(Me)

    End Sub

    Private Sub frmClearviewTransfers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' A failure here is only logged, so the form still opens, just without its saved
            ' position.
            LoadFormPosition(Me)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "frmClearviewTransfers_Load", ex.Message, Erl)
        End Try
    End Sub

End Class
