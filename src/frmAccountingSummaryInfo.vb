''' <summary>
''' Shows a read-only information dialog that explains how exported file extensions are numbered. On
''' load it keeps the designer text for English, otherwise fills Label_Info with French text, and
''' then passes the form and its title label through TranslateMyControl. Pressing OK closes the
''' dialog.
''' </summary>
Public NotInheritable Class frmAccountingSummaryInfo

    ''' <summary>
    ''' Passed to WriteToErrorLog as the source name, so that log entries can be traced to this
    ''' form.
    ''' </summary>
    Private msModuleName As String = "frmAccountingSummaryInfo"

    Private Sub TranslateThisForm()
        Try


            TranslateMyControl(Me, Me)
            TranslateMyControl(Label_Title, Me)

        Catch Ex As Exception
            WriteToErrorLog(msModuleName, "TranslateThisForm", Ex.Message, Erl)
        End Try
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Close()
    End Sub

    Private Sub frmAccountingSummaryInfo_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' Only the exact value "English" keeps the designer text. Any other language value gets
        ' the French text.
        If gsLangage = "English" Then
            'no change
            'use the default form's text

        Else

            Dim lsText As String = ""
            lsText = lsText & "  " & vbNewLine
            lsText = lsText & "Le fichier exporté sera enregistré dans le dossier spécifié dans la configuration avec une extension à 4 chiffres: GLIMPORT.0000" & vbNewLine
            lsText = lsText & vbNewLine
            lsText = lsText & "Les deux premiers chiffres font référence au numéro d’entreprise (si vous avez trois entreprises, elles auront un numéro de 01 à 03." & vbNewLine

            lsText = lsText & vbNewLine
            lsText = lsText & "Les 2 derniers chiffres font référence au nombre de jours exportés. Donc, si vous exportez 4 jours, les deux derniers chiffres seront 04." & vbNewLine


            Label_Info.Text = lsText

        End If

        'Translation
        TranslateThisForm()
    End Sub

End Class
