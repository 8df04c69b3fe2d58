''' <summary>
''' Runs requests for the page in an ASP.NET application on a copy of the built site, whose
''' HelpDesk web service stand-in reads this project's HelpDesk.xml.
''' </summary>
Public Class PageHost
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Each call copies src into a temp folder with a unique GUID name, so hosts never share files
    ''' or compiled output.
    ''' </summary>
    Public Shared Function Create() As PageHost
        Dim site As String = Path.Combine(Path.GetTempPath(), "TradeFinanceView-" & Guid.NewGuid().ToString("N"))
        Dim tests As String = AppDomain.CurrentDomain.BaseDirectory
        FileIO.FileSystem.CopyDirectory(Path.Combine(tests, "../../../../src"), site)
        ' CreateApplicationHost loads PageHost in a new AppDomain rooted at the site, so this
        ' assembly must be in the site's bin.
        File.Copy(GetType(PageHost).Assembly.Location, Path.Combine(site, "bin", "Tests.dll"))
        File.Copy(Path.Combine(tests, "HelpDesk.xml"), Path.Combine(site, "bin", "HelpDesk.xml"), True)
        ' PageHost is a MarshalByRefObject, so the caller gets a proxy and every method runs
        ' inside the ASP.NET domain.
        Return CType(ApplicationHost.CreateApplicationHost(GetType(PageHost), "/", site), PageHost)
    End Function

    ''' <summary>The page through the whole request pipeline, with an empty session.</summary>
    Public Function Pipeline(ByRef status As Integer) As String
        Dim writer As New StringWriter
        Dim request As New PipelineRequest(writer)
        ' ProcessRequest returns before the page finishes; the wait ends at EndOfRequest or after
        ' 60 seconds, and the output written so far is returned either way.
        HttpRuntime.ProcessRequest(request)
        request.Done.WaitOne(60000)
        status = request.Status
        Return writer.ToString()
    End Function

    ''' <summary>The page with the session values that the HelpDesk's other pages set; given a form, its postback.</summary>
    Public Function WithSession(ByVal accountId As String, ByVal orgElementId As String, ByRef isImport As Boolean, Optional ByVal form As String = Nothing) As String
        Dim writer As New StringWriter
        ' With no form the request is a plain GET; with a form it is a POST carrying that body.
        Dim context As New HttpContext(If(form Is Nothing, New SimpleWorkerRequest("TradeFinanceView.aspx", "", writer), New PostbackRequest(form, writer)))
        Dim items As New SessionStateItemCollection()
        items("HelpDesk_AccountId") = accountId
        items("HelpDesk_SelectedAccountOrgElementId") = orgElementId
        ' The page runs outside the pipeline, so no session module runs, and the session is
        ' attached to the context by hand. The values stay strings, so a value like "abc" reaches
        ' the page unconverted.
        SessionStateUtility.AddHttpSessionStateToContext(context, New HttpSessionStateContainer("test", items, New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        ' SessionHelper and MessageBox read HttpContext.Current, so it must be set before the page
        ' runs.
        HttpContext.Current = context
        Dim page As New ASP.tradefinanceview_aspx()
        ' MessageBox.Show casts the context's Handler to Page, so the handler must be this page.
        context.Handler = page
        page.ProcessRequest(context)
        ' Flush moves the buffered response into the writer before it is read.
        context.Response.Flush()
        ' A content page's controls sit under the master's placeholder, so the grid is found
        ' through CPH_HelpDesk.
        isImport = CType(page.Master.FindControl("CPH_HelpDesk").FindControl("TradeFinanceGrid"), UserControls_TradeFinanceGrid).IsImport
        Return writer.ToString()
    End Function

    Private Class PostbackRequest
        Inherits SimpleWorkerRequest

        Private ReadOnly Body As Byte()

        Public Sub New(ByVal form As String, ByVal writer As TextWriter)
            MyBase.New("TradeFinanceView.aspx", "", writer)
            ' The form is URL-encoded, so its characters are all ASCII.
            Body = Text.Encoding.ASCII.GetBytes(form)
        End Sub

        Public Overrides Function GetHttpVerbName() As String
            Return "POST"
        End Function

        Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
            ' Without this content type ASP.NET would not parse the body as form fields.
            If index = HeaderContentType Then Return "application/x-www-form-urlencoded"
            If index = HeaderContentLength Then Return Body.Length.ToString()
            Return MyBase.GetKnownRequestHeader(index)
        End Function

        ''' <summary>
        ''' The whole body is preloaded, so ASP.NET does not need to read any more of it.
        ''' </summary>
        Public Overrides Function GetPreloadedEntityBody() As Byte()
            Return Body
        End Function
    End Class

    Private Class PipelineRequest
        Inherits SimpleWorkerRequest

        Public ReadOnly Done As New Threading.ManualResetEvent(False)
        Public Status As Integer

        Public Sub New(ByVal writer As TextWriter)
            MyBase.New("TradeFinanceView.aspx", "", writer)
        End Sub

        Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
            Status = statusCode
        End Sub

        ''' <summary>
        ''' This wakes the Pipeline call that is waiting on Done.
        ''' </summary>
        Public Overrides Sub EndOfRequest()
            Done.Set()
        End Sub
    End Class
End Class
