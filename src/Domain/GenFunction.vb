Imports System.Configuration
Imports System.IO
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Helpers shared by the pages: client scripts and the error log.</summary>
    Public Class GenFunction

        ''' <summary>Registers a client script on the page; addScriptTag runs it once the document is ready.</summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then script = "$(document).ready(function() {   " & script & "});"
            ' A new key for each call, since ScriptManager skips a second block with the same type and key.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), script, True)
        End Sub

        ''' <summary>Appends the message and the exception to the log file that the setting LogFile names.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal moduleName As String)
            Dim logFile As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFile"))
            Directory.CreateDirectory(Path.GetDirectoryName(logFile))
            File.AppendAllText(logFile, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userCode & " " & moduleName & " " &
                message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub
    End Class
End Namespace
