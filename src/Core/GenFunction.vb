Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>Functions that the CRM pages share: the sign-in check, startup scripts and the log file.</summary>
    Public Class GenFunction
        ''' <summary>The session item that holds the signed-in CRM user.</summary>
        Public Const CrmUserKey As String = "CRMUser"
        Public Const CrmSignInPage As String = "~/CRM/CRMLogin.aspx"
        Public Const LogFile As String = "~/App_Data/CRMLog.txt"
        Private Shared ReadOnly LogLock As New Object
        Private ReadOnly _heldScripts As New StringBuilder

        ''' <summary>Sends a request that has no signed-in CRM user to the sign-in page, which returns to it.</summary>
        Public Sub CheckCRMSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session(CrmUserKey) Is Nothing Then
                context.Response.Redirect(VirtualPathUtility.ToAbsolute(CrmSignInPage) & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        ''' <summary>Runs the script in the browser after the page or a partial postback loads. A script
        ''' with last False is held and registered, in call order, with the next call whose last is True.</summary>
        Public Sub RunScript(page As Page, script As String, last As Boolean)
            _heldScripts.AppendLine(script)
            If Not last Then Exit Sub
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), _heldScripts.ToString(), True)
            _heldScripts.Clear()
        End Sub

        ''' <summary>Appends one entry to the site's log file.</summary>
        Public Sub AddToLogFile(message As String, exception As Exception, firstDetail As String, secondDetail As String)
            Dim path As String = HostingEnvironment.MapPath(LogFile)
            SyncLock LogLock
                Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
                File.AppendAllText(path, String.Format("{0:yyyy-MM-dd HH:mm:ss} {1}{5}{2}{5}{3} {4}{5}{5}", Date.Now, message, exception, firstDetail, secondDetail, Environment.NewLine))
            End SyncLock
        End Sub
    End Class
End Namespace
