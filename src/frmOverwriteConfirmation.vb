''' <summary>
''' Modal four-way overwrite prompt. LoadTheForm resets mAnswer, shows the dialog and returns
''' whatever the shared click handler stored before closing.
''' </summary>
Public Class frmOverwriteConfirmation
    Private msModuleName As String = "frmOverwriteConfirmation"
    Private mAnswer As OverwriteConfirmation_e = OverwriteConfirmation_e.NotAnswered

    ''' <summary>
    ''' Asks whether an existing entry is overwritten. Closing without a button gives NotAnswered.
    ''' </summary>
    Public Function LoadTheForm() As OverwriteConfirmation_e
        Try
            ' Reset on each call so a reused form does not return a previous answer when it is
            ' closed with the close box.
            mAnswer = OverwriteConfirmation_e.NotAnswered
            TranslateMyControl(Label_Question, Me)
            TranslateMyControl(cmdYes, Me)
            TranslateMyControl(cmdYesToAll, Me)
            TranslateMyControl(cmdNo, Me)
            TranslateMyControl(cmdNoToAll, Me)
            Me.ShowDialog()
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return mAnswer
    End Function

    ''' <summary>
    ''' One handler serves all four buttons. Select Case True runs the first branch whose sender
    ''' test holds, matching the button by reference.
    ''' </summary>
    Private Sub cmdAnswer_Click(sender As Object, e As EventArgs) Handles cmdYes.Click, cmdYesToAll.Click, cmdNo.Click, cmdNoToAll.Click
        Select Case True
            Case sender Is cmdYes : mAnswer = OverwriteConfirmation_e.Yes_e
            Case sender Is cmdYesToAll : mAnswer = OverwriteConfirmation_e.YesToAll_e
            Case sender Is cmdNo : mAnswer = OverwriteConfirmation_e.No_e
            Case sender Is cmdNoToAll : mAnswer = OverwriteConfirmation_e.NoToAll_e
        End Select
        Me.Close()
    End Sub
End Class
