Namespace Cylaza.Mediware.CAS.Core
    ' General page helpers: session check, error log, date parsing.
    Public Class GenFunction
        ''' <summary>
        ''' A lock shared by all instances in the app domain, so concurrent requests append whole
        ''' lines instead of interleaving.
        ''' </summary>
        Private Shared ReadOnly LogLock As New Object

        Public Sub CheckSession()
            Dim Ctx As HttpContext = HttpContext.Current
            ' Without a UserCode in the session, the request is redirected to sign-in with the
            ' URL-encoded raw URL as ReturnUrl; for example, /EMR/ComplaintExam.aspx?Type=1
            ' becomes %2fEMR%2fComplaintExam.aspx%3fType%3d1.
            If Ctx.Session("UserCode") Is Nothing Then
                Ctx.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Ctx.Request.RawUrl))
            End If
        End Sub

        ' Appends one timestamped entry to App_Data/ErrorLog.txt; never throws.
        Public Sub AddToLogFile(Message As String, Ex As Exception, ModuleName As String, UserCode As String)
            Try
                ' Each entry is one line: timestamp, message, then the full exception text, module
                ' and user, each added only when present.
                Dim Line As String = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Message
                If Ex IsNot Nothing Then Line &= " " & Ex.ToString()
                If Not String.IsNullOrEmpty(ModuleName) Then Line &= " Module: " & ModuleName
                If Not String.IsNullOrEmpty(UserCode) Then Line &= " User: " & UserCode
                SyncLock LogLock
                    File.AppendAllText(Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data", "ErrorLog.txt"), Line & Environment.NewLine)
                End SyncLock
            Catch
            End Try
        End Sub

        ''' <summary>
        ''' Delegates to the instance method on a new ClassDbFunctions object, so both classes parse
        ''' dates the same way.
        ''' </summary>
        Public Function ConvertToDate(Text As String, ByRef Result As Date, Format As String) As Boolean
            Return New ClassDbFunctions().ConvertToDate(Text, Result, Format)
        End Function
    End Class
End Namespace
