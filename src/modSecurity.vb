' Stores and retrieves application values in two places. Security_e fields are encrypted with
' Crypt_class and go to the Security section through WriteToMyINI and ReadFromMyINI. The unique-ID
' routines use a fixed HKEY_LOCAL_MACHINE key and pass values through ReverseMyKey, which only
' reverses character order. EncryptString and DecryptString each build a fresh Crypt_class from
' the shared sEncryptionKey. Every public routine catches its own exceptions and reports failure
' through its return value or an empty string.
Option Explicit On

Module modSecurity

    Private msModuleName As String = "modSecurity"

    Public sEncryptionKey As String = "<ENCRYPTION_KEY>"

    ''' <summary>
    ''' Numbering starts at 1, so ServerID is 2, EntitledModulesData 3 and ComputerName 4.
    ''' </summary>
    Public Enum Security_e
        UniqueIdentifier = 1
        ServerID
        EntitledModulesData
        ComputerName
    End Enum

    Public Function EncryptString(sStringToEncrypt As String) As String
        EncryptString = ""
        Dim oCrypt As Crypt_class

        Try
            oCrypt = New Crypt_class(sEncryptionKey)
            EncryptString = oCrypt.EncryptData(sStringToEncrypt)
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "EncryptString", ex.Message, Erl())
        End Try

    End Function

    Public Function DecryptString(sStringToDecrypt As String) As String
        DecryptString = ""
        Dim oCrypt As Crypt_class

        Try
            ' Empty input is returned as is without building a Crypt_class, so an unset entry
            ' reads back as empty.
            Select Case sStringToDecrypt
                Case ""
                    DecryptString = sStringToDecrypt

                Case Else
                    oCrypt = New Crypt_class(sEncryptionKey)
                    DecryptString = oCrypt.DecryptData(sStringToDecrypt)
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "DecryptString", ex.Message, Erl())
        End Try

    End Function

    ''' <summary>
    ''' ComputerName has no case, so it maps to an empty entry name, as does any value outside the
    ''' enum.
    ''' </summary>
    Private Function NameOfField(MyField As Security_e) As String
        NameOfField = ""

        Try
            Select Case MyField
                Case Security_e.ServerID
                    NameOfField = "SID"
                Case Security_e.UniqueIdentifier
                    NameOfField = "UIDATA"
                Case Security_e.EntitledModulesData
                    NameOfField = "ENTDATA"
            End Select
        Catch ex As Exception
            WriteToErrorLog(msModuleName, "NameOfField", ex.Message, Erl())
        End Try

    End Function

    Public Function WriteToRegistry(MyField As Security_e, sData As String) As Boolean
        WriteToRegistry = False
        Try
            ' True only means nothing escaped; EncryptString logs its own failures and returns an
            ' empty string, which is still written.
            Dim s As String = EncryptString(sData)
            WriteToMyINI("Security", NameOfField(MyField), s)
            WriteToRegistry = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    Public Function ReadFromRegistry(MyField As Security_e, ByRef sData As String) As Boolean
        ReadFromRegistry = False
        Try
            Dim s As String = ReadFromMyINI("Security", NameOfField(MyField), "")
            sData = DecryptString(s)
            ReadFromRegistry = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    Public Function WriteUniqueID(sID As String) As Boolean
        WriteUniqueID = False

        Try
            Dim sNewCS As String = ReverseMyKey(sID)
            ' Registry.SetValue creates the key if it is missing; a refused write under
            ' HKEY_LOCAL_MACHINE is caught and gives False.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Bellalin", "UIFDATA", sID)
            WriteUniqueID = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    Public Function GetUniqueID(ByRef sID As String) As Boolean
        GetUniqueID = False

        Try
            ' GetValue returns Nothing when the key is absent and the empty default when only the
            ' value is absent; both return False and leave sID unchanged.
            Dim sTempID As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Bellalin", "UIDATA", "")
            If IsNothing(sTempID) Then Exit Function
            If sTempID = "" Then Exit Function

            sID = ReverseMyKey(sTempID)
            GetUniqueID = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    Public Function GetEntitlementsFromRegistry(ByRef sID As String) As Boolean
        GetEntitlementsFromRegistry = False

        Try
            ' Reads the same value name and applies the same reversal as GetUniqueID, so both give
            ' the same result.
            Dim sTempID As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Bellalin", "UIDATA", "")
            If IsNothing(sTempID) Then Exit Function
            If sTempID = "" Then Exit Function

            sID = ReverseMyKey(sTempID)
            GetEntitlementsFromRegistry = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    Public Function SetUniqueID(ByRef sID As String) As Boolean
        SetUniqueID = False

        Try
            ' Blank or whitespace-only IDs return False without touching the registry; a Nothing
            ' sID throws on Trim and is caught, also giving False.
            If sID.Trim = "" Then Exit Function
            Dim sNewCS As String = ReverseMyKey(sID)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Bellalin", "UIFDATA", sNewCS)
            SetUniqueID = True
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Builds the result by prepending each character, e.g. "abc" gives "a", then "ba", then "cba";
    ''' applying it twice restores the input, and a Nothing key returns an empty string.
    ''' </summary>
    Private Function ReverseMyKey(sKey As String) As String
        ReverseMyKey = ""
        ' this function will reverse the order of the given string
        Try
            Dim sNewString As String = ""

            For x = 0 To sKey.Length - 1
                sNewString = sKey.Substring(x, 1) + sNewString
            Next

            ReverseMyKey = sNewString
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Function

End Module
