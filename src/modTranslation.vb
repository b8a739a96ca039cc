' Translates Windows Forms captions through tblTranslation in a Jet database, keyed by form name,
' parent name and control name. TranslateMyControl walks a control's ListView columns, strip
' items, tab pages or the control itself. For each one, GetOrSetMyControl either sets Text from
' the column named by gsLangage or, when no row matches, inserts one holding the current text as
' English. FormControlsToTranslationTable and ControlsToTranslationTable insert rows without any
' lookup. Every database step shares the connection in dbTransaltion, which
' ConnectToTranslationDatabase creates and opens on first use.
Option Explicit On

Imports System.Data.OleDb
Imports System.Windows.Forms

Module modTranslation

    ''' <summary>
    ''' Left open between calls; nothing in this module closes it.
    ''' </summary>
    Public dbTransaltion As OleDbConnection

    Private msModuleName As String = "modTranslation"

    ''' <summary>
    ''' Read as a column name; the default English matches the column the inserts fill with each
    ''' control's captured text.
    ''' </summary>
    Public gsLangage As String = "English"

    Public Function TranslateMyControl(ByRef oControl As Object, MyForm As System.Windows.Forms.Form) As Boolean
        TranslateMyControl = False
        Dim sFormName As String
        Dim sParentName As String

        Try
            sFormName = MyForm.Name
            sParentName = CType(ReturnParentName(oControl, sFormName), String)

            ' GetType comparisons are exact, so a class derived from ListView, a strip or
            ' TabControl falls to the final branch and is treated as one control.
            If oControl.GetType = GetType(ListView) Then
                ' Columns are keyed Col0, Col1 and so on with the ListView's own name as parent,
                ' e.g. a ListView named lvwData with two columns gives rows lvwData/Col0 and
                ' lvwData/Col1.
                For x As Integer = 0 To oControl.Columns.Count - 1
                    'translate column names
                    Dim sControlName As String = "Col" & CStr(x)
                    GetOrSetMyControl(oControl.Columns(x), sFormName, CStr(oControl.Name), sControlName)
                Next
            Else
                If oControl.GetType = GetType(MenuStrip) Or
                oControl.GetType = GetType(ToolStrip) Or
                oControl.GetType = GetType(ContextMenuStrip) Then
                    ' handle menu items
                    With oControl
                        ' Items get the strip's parent name, not the strip's name, so every item
                        ' on the strip shares that parent key.
                        For Each MyItem In .Items
                            DoAllSubItems(MyItem, sFormName, sParentName)
                        Next
                    End With
                Else
                    If oControl.GetType = GetType(TabControl) Then
                        Dim MyTabControl As TabControl = CType(oControl, TabControl)

                        ' Each page is keyed by its own name under the TabControl's parent;
                        ' controls placed on the pages are not visited here.
                        For Each MyTab In oControl.TabPages
                            GetOrSetMyControl(MyTab, sFormName, sParentName, MyTab.Name)
                        Next
                    Else
                        GetOrSetMyControl(oControl, sFormName, sParentName, CType(oControl.Name, String))
                    End If
                End If
            End If
            TranslateMyControl = True

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "TranslateMyControl", ex.Message, Erl())
        End Try

    End Function

    Private Sub GetOrSetMyControl(ByRef oControl As Object, sFormName As String, sParentName As String, sControlName As String)

        Try
            ' A matching row has already set Text during the lookup; only an unmatched control is
            ' inserted, with its current text stored as English.
            If MyControlExistsInTranslationTable(oControl, sFormName, sParentName, sControlName) Then
                ' it is loded properly
            Else
                SaveMyControlToTheDatabase(oControl, sFormName, sParentName, sControlName)
            End If
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "GetOrSetMyControl", ex.Message, Erl())
        End Try

    End Sub

    Private Sub DoAllContextMenuItems(ByRef oControl As Object, sFormName As String, sParentname As String)

        Try
            ' top level item
            GetOrSetMyControl(oControl, sFormName, sParentname, CStr(oControl.Text))

            For Each Item In oControl.DropDownItems
                If Item.GetType = GetType(ToolStripMenuItem) Or Item.GetType = GetType(ToolStripLabel) Then
                    DoAllSubItems(Item, sFormName, sParentname)
                End If
            Next

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoAllSubMenu", ex.Message, Erl())
        End Try


    End Sub

    Private Sub DoAllSubItems(ByRef oControl As Object, sFormName As String, sParentname As String)

        Try
            ' top item

            If oControl.Name <> "cboLanguage" Then
                GetOrSetMyControl(oControl, sFormName, sParentname, CStr(oControl.Name))
            End If

            ' Access is late-bound; an item with no DropDownItems member throws after its own row
            ' is handled, and the logged exception ends only that item's walk.
            For Each Item In oControl.DropDownItems
                If Item.GetType = GetType(ToolStripMenuItem) Or Item.GetType = GetType(ToolStripLabel) Then
                    DoAllSubItems(Item, sFormName, sParentname)
                End If
            Next

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoAllSubMenu", ex.Message, Erl())
        End Try


    End Sub

    ''' <summary>
    ''' Falls back to the form name when oObject is Nothing or reading Parent.Name fails, for
    ''' example on a Nothing parent, because the empty Catch swallows the error.
    ''' </summary>
    Private Function ReturnParentName(oObject As Object, sFormName As String) As Object
        ReturnParentName = sFormName

        Try
            If oObject Is Nothing Then Exit Function
            ReturnParentName = CStr(oObject.Parent.Name)


        Catch ex As Exception
        End Try

    End Function

    Private Function SaveMyControlToTheDatabase(ByRef oControl As Object, sFormName As String,
                                                sParentName As String, sControlName As String) As Boolean
        SaveMyControlToTheDatabase = False
        Dim MyCommand As New OleDbCommand

        Try
            ' handle all control


            If Not ConnectToTranslationDatabase(dbTransaltion) Then
                Exit Function
            End If
            Dim sSql As String = ""

            sSql += " INSERT INTO tblTranslation "
            sSql += "  ([FormName], [ParentName], [ControlName], [English] )"
            sSql += " VALUES (@FormName, @ParentName, @ControlName, @English) "

            SaveMyControlToTheDatabase = WriteControlToDatabase(MyCommand, sSql, sFormName, sParentName,
                                                                sControlName, CType(oControl.Text, String))
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyControlToTheDatabase", ex.Message, Erl())
            SaveMyControlToTheDatabase = False
        Finally
            MyCommand.Dispose()
            MyCommand = Nothing
        End Try

    End Function

    ''' <summary>
    ''' MyCommand is released and replaced here by a new command, so the caller's Finally disposes
    ''' the last one. Success requires GetIdFromCommand to return more than zero.
    ''' </summary>
    Private Function WriteControlToDatabase(ByRef MyCommand As OleDbCommand, sSql As String, sFormName As String,
                                            sParentname As String, sControlName As String, sEnglish As String) As Boolean
        WriteControlToDatabase = False

        Try
            If MyCommand IsNot Nothing Then MyCommand.Dispose()
            MyCommand = New OleDbCommand(sSql, dbTransaltion)
            ' OLE DB binds parameters by position, not by name, so they must be added in the same
            ' order as the placeholders in sSql.
            MyCommand.Parameters.AddWithValue("@FormName", sFormName)
            MyCommand.Parameters.AddWithValue("@ParentName", sParentname)
            MyCommand.Parameters.AddWithValue("@ControlName", sControlName)
            MyCommand.Parameters.AddWithValue("@English", sEnglish)

            MyCommand.ExecuteNonQuery()

            WriteControlToDatabase = (GetIdFromCommand(MyCommand) > 0)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "WriteControlToDatabase", ex.Message, Erl())
        End Try

    End Function

    Public Function ControlsToTranslationTable(sFormName As String, MyControlList As List(Of ControlToTranslate_struc)) As Boolean
        ControlsToTranslationTable = False

        Try

            ' The per-entry result of SaveMyControlToTable is not checked, so True means only that
            ' the loop finished.
            For Each myControl In MyControlList
                ' write to the database
                SaveMyControlToTable(myControl, sFormName)
            Next
            ControlsToTranslationTable = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "FormControlsToTranslationTable", ex.Message, Erl())
        End Try

    End Function

    Public Function FormControlsToTranslationTable(ByRef MyForm As System.Windows.Forms.Form) As Boolean
        FormControlsToTranslationTable = False

        Try
            ' Only top-level controls are taken here; EnumControls descends into their children.
            For Each ctl As Control In MyForm.Controls
                EnumControls(ctl, MyForm.Name)
            Next
            FormControlsToTranslationTable = True
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "FormControlsToTranslationTable", ex.Message, Erl())
        End Try

    End Function

    Private Sub EnumControls(ctl As Object, sFormName As String)

        ' The control is described as ControlsToTranslationTable' list entries are.
        SaveMyControlToTable(New ControlToTranslate_struc With {.FormName = sFormName, .ParentName = CStr(ReturnParentName(ctl, sFormName)),
                             .ControlName = CStr(ctl.Name), .English = CStr(ctl.Text), .oObject = ctl}, sFormName)

        ' Depth-first: each control's row is written before any of its children's rows.
        If ctl.HasChildren Then
            For Each childctl As Control In ctl.Controls
                EnumControls(childctl, sFormName)
            Next childctl
        End If

    End Sub

    Private Function SaveMyControlToTable(ByRef oControlToTranslate As ControlToTranslate_struc, sFormName As String) As Boolean
        SaveMyControlToTable = False
        Dim MyCommand As New OleDbCommand

        Try
            ' handle all control

            If Not ConnectToTranslationDatabase(dbTransaltion) Then
                Exit Function
            End If
            Dim sSql As String = ""

            sSql += " INSERT INTO tblTranslation "
            sSql += "  ([FormName], [ParentName], [ControlName], [English] )"
            sSql += " VALUES (@FormName, @ParentName, @ControlName, @English) "

            ' ListView entries write nothing and leave the result False.
            If oControlToTranslate.oObject.GetType = GetType(ListView) Then
                Dim MyListView As ListView = CType(oControlToTranslate.oObject, ListView)

                For x As Integer = 0 To MyListView.Columns.Count - 1
                    ' do nothing for now
                Next

            Else
                ' With exact type checks, a ContextMenuStrip or StatusStrip goes to the plain
                ' write below as one row; for MenuStrip and ToolStrip the items are written, but
                ' the result stays False.
                If oControlToTranslate.oObject.GetType = GetType(MenuStrip) Or
                oControlToTranslate.oObject.GetType = GetType(ToolStrip) Then
                    With oControlToTranslate.oObject
                        For Each MyItem In .Items
                            ' All items share MyCommand; each write disposes the previous command,
                            ' and the Finally below disposes the last one.
                            DoAllSubMenu(MyCommand, sSql, sFormName, oControlToTranslate.ParentName, MyItem)
                        Next
                    End With

                Else
                    SaveMyControlToTable = WriteControlToDatabase(MyCommand, sSql, sFormName, oControlToTranslate.ParentName,
                                                            oControlToTranslate.ControlName, oControlToTranslate.English)
                End If
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "SaveMyControlToTable", ex.Message, Erl())
            SaveMyControlToTable = False
        Finally
            MyCommand.Dispose()
            MyCommand = Nothing
        End Try

    End Function

    Private Sub DoAllSubMenu(ByRef MyCommand As OleDbCommand, sSql As String, sFormName As String, sParentname As String, Current As Object)

        Try
            ' A failed write is logged inside WriteControlToDatabase and the walk still continues
            ' to the sub-items.
            WriteControlToDatabase(MyCommand, sSql, sFormName, sParentname, CType(Current.Name, String), CType(Current.Text, String))

            For Each Item In Current.DropDownItems
                If Item.GetType = GetType(ToolStripMenuItem) Or Item.GetType = GetType(ToolStripLabel) Then
                    DoAllSubMenu(MyCommand, sSql, sFormName, sParentname, Item)
                End If
            Next

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DoAllSubMenu", ex.Message, Erl())
        End Try

    End Sub

    Private Function MyControlExistsInTranslationTable(ByRef oControl As Object, FormName As String,
                    ParentName As String, ControlName As String) As Boolean
        MyControlExistsInTranslationTable = False
        Dim MyCommand As New OleDbCommand
        Dim dr As OleDbDataReader

        Try

            ' connect to translation database
            If Not ConnectToTranslationDatabase(dbTransaltion) Then
                Exit Function
            End If

            ' check if control is in table
            Dim sSql As String = ""

            sSql += " SELECT *  "
            sSql += " FROM tblTranslation "
            sSql += " WHERE (FormName = @FormName ) "
            sSql += " AND (ParentName = @ParentName ) "
            sSql += " AND (ControlName = @ControlName ) "

            MyCommand = New OleDbCommand(sSql, dbTransaltion)
            ' Nothing arguments are sent as empty strings, so every parameter has a value.
            MyCommand.Parameters.AddWithValue("@FormName", If(FormName, ""))
            MyCommand.Parameters.AddWithValue("@ParentName", If(ParentName, ""))
            MyCommand.Parameters.AddWithValue("@ControlName", If(ControlName, ""))
            dr = MyCommand.ExecuteReader()

            ' If several rows match, each non-blank value is applied in turn and the last one
            ' stays; True is returned whenever a row matches, even if every translation is blank.
            If dr.HasRows Then
                While dr.Read
                    ' gsLangage is used as a column name and must match a column of tblTranslation
                    ' exactly. A Null or blank cell keeps the caption's current text.
                    If dr(gsLangage).ToString <> "" Then oControl.Text = dr(gsLangage).ToString
                End While
                ' the record is in table
                MyControlExistsInTranslationTable = True
            End If


        Catch ex As Exception
            ' Any exception, including an unknown gsLangage column, leaves the result False, so
            ' GetOrSetMyControl then inserts another row for the same key.
            Debug.Print(ex.Message)
        Finally
            ' dr is still Nothing when the connection or the query failed first.
            If dr IsNot Nothing Then dr.Close()
            dr = Nothing
            MyCommand.Dispose()
            MyCommand = Nothing
        End Try

    End Function

    Public Function ConnectToTranslationDatabase(ByRef MyDB As OleDb.OleDbConnection) As Boolean
        ConnectToTranslationDatabase = False

        Try

            ' The new connection is handed back through ByRef, which is how dbTransaltion itself
            ' is first created.
            If MyDB Is Nothing Then
                MyDB = New OleDb.OleDbConnection
            End If

            ' An open connection is reused without checking its connection string.
            If MyDB.State = ConnectionState.Open Then
                ConnectToTranslationDatabase = True
                Exit Function
            End If

            ' A missing database file returns False without logging; failures while opening are
            ' logged below.
            If System.IO.File.Exists(gsTransaltionDatabasePath) Then
                MyDB.ConnectionString = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & gsTransaltionDatabasePath
                MyDB.Open()
                ConnectToTranslationDatabase = True
            End If

        Catch ex As Exception
            WriteToErrorLog(msModuleName, "ConnectToTranslationDatabase", ex.Message, Erl())
        End Try

    End Function

    ''' <summary>
    ''' Describes one control for ControlsToTranslationTable. The ListView and strip checks use oObject,
    ''' while the plain write uses the name and text fields.
    ''' </summary>
    Public Structure ControlToTranslate_struc
        Dim FormName As String
        Dim ParentName As String
        Dim ControlName As String
        Dim English As String
        Dim French As String
        Dim InUse As Boolean
        Dim oObject As Object
    End Structure

End Module
