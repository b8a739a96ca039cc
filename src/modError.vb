Imports System.IO

Public Module modError
    Private msModuleName As String = "modError"
    Public gsErrorLogFile As String = Path.Combine(My.Application.Info.DirectoryPath, "ErrorLog.txt")

    ''' <summary>
    ''' Appends one dated entry to the error log beside the executable. A failure to write is
    ''' swallowed, so logging never raises an error of its own.
    ''' </summary>
    Public Function WriteToErrorLog(ByVal sModule As String, ByVal sProcedure As String, ByVal sMessage As String, ByVal lLine As Long) As Boolean
        Dim zzRet As Boolean = False
        Try
            Dim s As String = ""
            s = s & "Date/Time: " & Format(Now(), "yyyy-MM-dd HH:mm:ss") & vbCrLf
            s = s & "Module: " & sModule & vbCrLf
            s = s & "Procedure: " & sProcedure & vbCrLf
            s = s & "Line: " & lLine & vbCrLf
            s = s & "Message: " & sMessage & vbCrLf
            s = s & "----------------------------------------------" & vbCrLf
            Debug.Print(s)
            File.AppendAllText(gsErrorLogFile, s)
            zzRet = True
        Catch ex As Exception
            zzRet = False
        End Try
        Return zzRet
    End Function
End Module
