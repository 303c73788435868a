Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml.Linq
Imports Npgsql
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

' The Blood Request Status page through the site that scripts/start.sh runs (SITE_PORT), with the
' rows of TestData.sql; the site signs every new session in to hospital HO1.
Public Class BloodRequestStatusTests
    ''' <summary>
    ''' Walks up from the test binaries to the folder that holds src/web.config, so the tests read
    ''' the same settings the site runs with.
    ''' </summary>
    Private Shared ReadOnly SiteRoot As String = FindSiteRoot(AppContext.BaseDirectory)
    ''' <summary>
    ''' Falls back to port 8080 when SITE_PORT is unset; each test appends its patient number.
    ''' </summary>
    Private Shared ReadOnly PageUrl As String =
        "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("SITE_PORT"), "8080") & "/BloodBank/BloodBankInfoforNS.aspx?pt_no="

    ''' <summary>
    ''' Runs once, before the class's first test, and loads all of TestData.sql as one batch into
    ''' the database named by the site's BloodBank connection string.
    ''' </summary>
    Shared Sub New()
        Using con As New NpgsqlConnection(Setting("connectionStrings", "BloodBank", "connectionString")),
              cmd As New NpgsqlCommand(File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "TestData.sql")), con)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Async Function ListsTheSignedInHospitalsRequestsNumbered() As Task
        Using client As New HttpClient()
            Dim page As String = Await client.GetStringAsync(PageUrl & "TP-1")
            ' Reads the hidRequestCode values of the repeater rows in page order; TBR-3 is missing
            ' because it belongs to HO2.
            Assert.Equal({"TBR-1", "TBR-2", "TBR-5"}, RowValues(page, "hidRequestCode"))
            ' Serial numbers follow row order and start at 1.
            Assert.Equal({"1", "2", "3"}, RowValues(page, "hidSLno"))
            Assert.Contains("Packed Red Cells - Platelets", page)
            Assert.Matches("<td[^>]*>\s*Request Code\s*</td>", page)
            Assert.DoesNotContain("No Blood Requisition Found", page)
        End Using
    End Function

    ''' <summary>
    ''' TP-2 has no requests in HO1, so the repeater has no rows and the empty message is shown
    ''' instead.
    ''' </summary>
    <Fact>
    Public Async Function PatientWithoutRequestsInTheHospitalShowsNoRequisition() As Task
        Using client As New HttpClient()
            Dim page As String = Await client.GetStringAsync(PageUrl & "TP-2")
            Assert.Empty(RowValues(page, "hidRequestCode"))
            Assert.Contains("No Blood Requisition Found", page)
        End Using
    End Function

    ''' <summary>
    ''' Of TBR-1's three bags, only one counts as a replacement donor, and bag TB-12 appears in its
    ''' own table cell.
    ''' </summary>
    <Fact>
    Public Async Function StatusPostBackShowsTheBagsAndThisPatientsReplacementDonors() As Task
        Dim page As String = Await PostBackStatus("TP-1", "TBR-1")
        Assert.Contains("Number of bags : 3", page)
        Assert.Contains("Details - Request# : TBR-1", page)
        Assert.Contains("Number of Replacement Donor(s) : 1", page)
        Assert.Contains("<td>TB-12</td>", page)
    End Function

    <Fact>
    Public Async Function RequestWithoutBagsInTheHospitalShowsNone() As Task
        ' TBR-5 has no bags; TBR-3 has one, but in hospital HO2.
        For Each requestCode As String In {"TBR-5", "TBR-3"}
            Dim page As String = Await PostBackStatus("TP-1", requestCode)
            ' The double space matches the text of the empty case, so this checks which branch
            ' rendered, not only the count.
            Assert.Contains("Number of bags  : 0", page)
            Assert.Contains("No Replacement Donor(s) ", page)
            ' TB-31 is TBR-3's bag in HO2, so its absence shows the hospital filter still holds
            ' when a request code is posted directly.
            Assert.DoesNotContain("TB-31", page)
        Next
    End Function

    <Fact>
    Public Sub RowClickInTheBrowserShowsThatRequestsBags()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        ' Logs browser messages at every level, so console errors can be checked at the end.
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Using driver As New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
            Dim wait As New WebDriverWait(driver, TimeSpan.FromSeconds(30))
            ' Elements can be replaced while the wait polls; ignoring stale references lets the
            ' wait retry instead of failing.
            wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException))
            driver.Navigate().GoToUrl(PageUrl & "TP-1")
            ' The first request's bags come with no click.
            wait.Until(Function(d) d.FindElement(By.Id("LBLdetail")).Text = "Details - Request# : TBR-1")
            Assert.Equal("Number of bags : 3", driver.FindElement(By.Id("spnCount")).Text)
            ' The second row is TBR-2, following the row order the first test checks.
            driver.FindElements(By.CssSelector("tr.TableData"))(1).Click()
            wait.Until(Function(d) d.FindElement(By.Id("LBLdetail")).Text = "Details - Request# : TBR-2")
            Assert.Equal("Number of bags : 1", driver.FindElement(By.Id("spnCount")).Text)
            Assert.Contains("TB-21", driver.FindElement(By.Id("grdStatusInfo")).Text)
            Assert.Equal("No Replacement Donor(s)", driver.FindElement(By.Id("spanDonorCount")).Text)
            ' Only the page's missing style sheets and icon may be reported.
            Assert.Empty(driver.Manage().Logs.GetLog(LogType.Browser).Where(
                Function(entry) entry.Level = LogLevel.Severe AndAlso Not entry.Message.Contains("status of 404")))
        End Using
    End Sub

    <Fact>
    Public Async Function WithTheDatabaseDownThePageRendersAndTheFailureIsLogged() As Task
        Dim logFile As String = Path.Combine(SiteRoot, Setting("appSettings", "LogFile", "value").Replace("~/", ""))
        ' The log's length before the stop marks where this test's entries begin, so entries from
        ' earlier runs don't count; it is 0 when there is no file yet.
        Dim logged As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
        Cluster("stop")
        Try
            Using client As New HttpClient()
                Assert.Contains("Blood Request Status", Await client.GetStringAsync(PageUrl & "TP-1"))
            End Using
            ' Reads only the text appended since the length was taken.
            Dim entry As String = File.ReadAllText(logFile).Substring(CInt(logged))
            Assert.Contains("Method : InitializeRPTcontainerApproved", entry)
            Assert.Matches("Npgsql\.\w*Exception", entry)
        Finally
            ' Restarts the cluster even when an assertion fails, so later tests find the database
            ' up.
            Cluster("start")
        End Try
    End Function

    ' Opens the page, then posts back as a click on a row does.
    Private Shared Async Function PostBackStatus(ByVal ptNo As String, ByVal requestCode As String) As Task(Of String)
        Using client As New HttpClient()
            Dim page As String = Await client.GetStringAsync(PageUrl & ptNo)
            ' Copies the view state and event validation from the GET and targets
            ' btnStatusProcess, with hidReuestCode (spelled as the page spells it) carrying the
            ' request code.
            Dim form As New Dictionary(Of String, String) From {
                {"__VIEWSTATE", HiddenValue(page, "__VIEWSTATE")}, {"__EVENTVALIDATION", HiddenValue(page, "__EVENTVALIDATION")},
                {"__EVENTTARGET", "btnStatusProcess"}, {"__EVENTARGUMENT", ""}, {"hidReuestCode", requestCode}, {"hidRequestDate", ""}}
            Dim response As HttpResponseMessage = Await client.PostAsync(PageUrl & ptNo, New FormUrlEncodedContent(form))
            response.EnsureSuccessStatusCode()
            Return Await response.Content.ReadAsStringAsync()
        End Using
    End Function

    Private Shared Function HiddenValue(ByVal page As String, ByVal id As String) As String
        ' Needs the value attribute to follow the id directly; returns an empty string when there
        ' is no match.
        Return Regex.Match(page, "id=""" & id & """ value=""([^""]*)""").Groups(1).Value
    End Function

    Private Shared Function RowValues(ByVal page As String, ByVal field As String) As String()
        ' Matches names such as rptBloodBagStock$ctl00$hidRequestCode and returns their values in
        ' page order.
        Return Regex.Matches(page, "name=""rptBloodBagStock\$ctl\d+\$" & field & """[^>]*value=""([^""]*)""").
            Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    Private Shared Function Setting(ByVal section As String, ByVal name As String, ByVal attribute As String) As String
        ' Looks up add elements by name (connectionStrings) or by key (appSettings); First throws
        ' when nothing matches.
        Return XDocument.Load(Path.Combine(SiteRoot, "web.config")).Root.Element(section).Elements("add").
            First(Function(e) CStr(e.Attribute("name")) = name OrElse CStr(e.Attribute("key")) = name).Attribute(attribute).Value
    End Function

    Private Shared Function FindSiteRoot(ByVal folder As String) As String
        ' Reaching the file-system root without a match throws, because GetDirectoryName then
        ' returns Nothing.
        Do Until File.Exists(Path.Combine(folder, "src", "web.config"))
            folder = Path.GetDirectoryName(folder)
        Loop
        Return Path.Combine(folder, "src")
    End Function

    ' Stops or starts Debian's PostgreSQL cluster that the site uses.
    Private Shared Sub Cluster(ByVal action As String)
        ' Takes the greatest folder name under /usr/lib/postgresql, by string order, as the
        ' cluster version.
        Dim version As String = Path.GetFileName(Directory.GetDirectories("/usr/lib/postgresql").Max())
        ' Waits for pg_ctlcluster to exit, so the stop or start is complete before the test goes
        ' on.
        Using process As Process = Process.Start("pg_ctlcluster", version & " main " & action)
            process.WaitForExit()
        End Using
    End Sub
End Class
