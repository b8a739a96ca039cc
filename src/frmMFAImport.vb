Public Class frmMFAImport
    Private msModuleName As String = "frmMFAImport"
    Private mbOK As Boolean = False

    ''' <summary>
    ''' True when at least one row of the pasted card was saved.
    ''' </summary>
    Public Function LoadTheForm(ByRef CallingForm As Form) As Boolean
        Try
            mbOK = False
            txtCard.Text = ""
            TranslateMyControl(Label_Card, Me)
            TranslateMyControl(cmdImport, Me)
            TranslateMyControl(cmdCancel, Me)
            Me.ShowDialog(CallingForm)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "LoadTheForm", ex.Message, Erl)
        End Try
        Return mbOK
    End Function

    ''' <summary>
    ''' The card is read as pairs: a row number then its code, separated by spaces, tabs, line
    ''' breaks, commas, semicolons, colons or equal signs ("1 12345678", "2=87654321").
    ''' </summary>
    Public Function ImportMyCard(ByVal sCard As String) As Integer
        Dim iSaved As Integer = 0
        Try
            Dim aParts() As String = sCard.Split(New Char() {" "c, vbTab, vbCr, vbLf, ","c, ";"c, ":"c, "="c}, StringSplitOptions.RemoveEmptyEntries)
            For i As Integer = 0 To aParts.Length - 2 Step 2
                Dim iRow As Integer
                If Integer.TryParse(aParts(i), iRow) AndAlso iRow > 0 Then
                    If SaveMyMFA(iRow, aParts(i + 1)) Then iSaved += 1
                End If
            Next
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ImportMyCard", ex.Message, Erl)
        End Try
        Return iSaved
    End Function

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click
        mbOK = ImportMyCard(txtCard.Text) > 0
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
