''' <summary>
''' A modal editor for one company record. LoadTheForm clears the controls, fills them from
''' GetMyCompany for the given ID, then blocks on ShowDialog. Save closes the dialog only when
''' ValidateControls passes, setting mbOK; Cancel or the window's close box leaves mbOK False. After
''' the dialog returns, LoadTheForm copies the controls back into the same record and returns True
''' only if SaveMyCompany succeeds.
''' </summary>
Public Class frmAcombaCompanyEditor
    Private Function ValidateControls() As Boolean
        Dim bReturnValue As Boolean = False

        Const ProcName As String = "ValidateControls"

        Try
            Dim iMissingEntries As Integer = 0
            ' If the text cannot be converted, the exception jumps to the Catch below, so
            ' validation returns False without recoloring either box.
            Dim iNumberCandidate As Integer = CInt(MakeZeroIfNull(Me.txtUnique_Number.Text, ""))

            'Unique Number
            If iNumberCandidate = 0 Then
                Me.txtUnique_Number.BackColor = Color.LightPink
                iMissingEntries += 1
            Else
                Me.txtUnique_Number.BackColor = SystemColors.Window
            End If
            

            'Company Name
            If Me.txtCompanyName.Text.Trim = "" Then
                Me.txtCompanyName.BackColor = Color.LightPink
                iMissingEntries += 1
            Else
                Me.txtCompanyName.BackColor = SystemColors.Window
            End If


            ' Every check runs before this test, so all missing fields turn pink at once rather
            ' than only the first one.
            If iMissingEntries = 0 Then
                bReturnValue = True
            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, ProcName, ex.Message, Erl())
        End Try

        Return bReturnValue
    End Function
    Private msModuleName As String = "frmAcombaCompanyEditor"
    ''' <summary>
    ''' Runs on Load, so the labels and buttons are translated each time the dialog is shown.
    ''' </summary>
    Private Sub TranslateThisForm()
        Const ProcName As String = "TranslateThisForm"

        Try
            TranslateMyControl(Me.Label_UniqueNumber, Me)
            TranslateMyControl(Me.lblUniqueIdentifierExample, Me)
            TranslateMyControl(Me.Label_Reference, Me)

            TranslateMyControl(Me.Label_CompanyName, Me)
            TranslateMyControl(Me.Label_Identifier, Me)

            TranslateMyControl(Me.Label_ImportPath, Me)
            TranslateMyControl(Me.Label_ExportPath, Me)
            TranslateMyControl(Me.cmdCancel, Me)
            TranslateMyControl(Me.cmdSave, Me)

        Catch ex As Exception
            WriteToErrorLog(msModuleName, ProcName, ex.Message, Erl())
        End Try

    End Sub

    Private Sub frmAcombaCompanyEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TranslateThisForm()
    End Sub
    ''' <summary>
    ''' Reset before every load so a reused form instance does not show values from the previous
    ''' record when the lookup finds nothing.
    ''' </summary>
    Private Sub ClearControls()
        Me.lblID.Text = CStr(0)
        Me.txtUnique_Number.Text = ""
        Me.txtReferenceNumber.Text = ""
        Me.txtAccountNumber.Text = ""
        Me.txtCompanyName.Text = ""
        Me.txtExportPath.Text = ""
        Me.txtIdentifier.Text = ""
        Me.txtImportPath.Text = ""
    End Sub
    Public Function LoadTheForm(ByRef ID As Long,
                                ByRef CallingForm As System.Windows.Forms.Form) As Boolean

        Dim bReturnValue As Boolean = False

        Const ProcName As String = "LoadTheForm"

        Try
            ' Reset so a Save from an earlier call on the same instance is not mistaken for this
            ' one.
            mbOK = False

            ClearControls()

            Dim oRec As Company_Struc
            oRec = New Company_Struc
            oRec.ID = ID
            Me.lblID.Text = CStr(ID)

            ' If the lookup fails, the dialog opens with empty fields but the requested ID still
            ' shown in lblID.
            If GetMyCompany(oRec) Then
                Me.txtUnique_Number.Text = CStr(oRec.Unique_Number)
                Me.txtReferenceNumber.Text = oRec.Reference_Number
                Me.txtAccountNumber.Text = oRec.Credit_Account
                Me.txtCompanyName.Text = oRec.Company_Name
                Me.txtExportPath.Text = oRec.Path_Export
                Me.txtIdentifier.Text = oRec.Clearview_Name
                Me.txtImportPath.Text = oRec.Path_Import
            End If

            ' Blocks until the dialog closes; mbOK tells a validated Save apart from any other way
            ' of closing.
            Me.ShowDialog(CallingForm)


            If mbOK Then
                ' oRec still holds the ID it was loaded with, so the save targets the same record.
                oRec.Unique_Number = CInt(txtUnique_Number.Text)
                oRec.Reference_Number = txtReferenceNumber.Text
                oRec.Credit_Account = txtAccountNumber.Text

                oRec.Company_Name = Me.txtCompanyName.Text
                oRec.Path_Export = Me.txtExportPath.Text
                oRec.Clearview_Name = Me.txtIdentifier.Text
                oRec.Path_Import = Me.txtImportPath.Text

                If SaveMyCompany(oRec) Then
                    bReturnValue = True
                End If
            End If


        Catch ex As Exception
            WriteToErrorLog(msModuleName, ProcName, ex.Message, Erl())
        End Try

        Return bReturnValue
    End Function

    ''' <summary>
    ''' Set only by cmdSave_Click after validation passes; read by LoadTheForm once ShowDialog
    ''' returns.
    ''' </summary>
    Dim mbOK As Boolean = False
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If ValidateControls() Then
            mbOK = True
            Me.Close()
        Else
            'Controls already updated
        End If

    End Sub

    Private Sub cmdImportPath_Click(sender As Object, e As EventArgs) Handles cmdImportPath.Click

        ' The import and export buttons share one folder dialog, each passing its own text box.
        BrowseMyFolder(Me.FolderBrowserDialog1, Me.txtImportPath.Text)

    End Sub

    Private Sub cmdExportPath_Click(sender As Object, e As EventArgs) Handles cmdExportPath.Click
        BrowseMyFolder(Me.FolderBrowserDialog1, Me.txtExportPath.Text)
    End Sub
End Class
