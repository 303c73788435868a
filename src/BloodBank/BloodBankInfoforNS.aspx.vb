' Shows donor details for the patient number in the request and, on demand, the bag status rows
' for one request code. On the first load, Page_Load calls InitializeContents, which fills the
' donor repeater and registers a script that clicks the first data row on the client.
' btnStatusProcess_ServerClick reads the request code from a hidden field, binds the status grid
' and counts rows whose PT_NO matches the page's pt_no. The repeater's Print and CrossMatch
' commands only register client-side calls. Exceptions are written to the log file instead of
' being rethrown.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Domain
Partial Class BloodBank_BloodBankInfoforNS
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then
            InitializeContents()
        End If
    End Sub
    Sub InitializeRPTcontainerApproved()

        Try
            Dim objbb As New BloodBankBLL
            Dim tblMain As DataTable
            ' When pt_no is missing or empty, nothing is bound and the labels keep their markup
            ' defaults.
            If Len(Request("pt_no")) > 0 Then
                tblMain = objbb.DonorDetailsRequestFrmNS(Request("pt_no"), Trim(Session("HoCode")))

                If tblMain.Rows.Count > 0 Then
                    ' SetOrdinal(0) makes the serial column the first column; three rows get the
                    ' numbers 1, 2 and 3.
                    tblMain.Columns.Add("SLNO").SetOrdinal(0)

                    For i As Integer = 0 To tblMain.Rows.Count - 1
                        tblMain.Rows(i)("SLNO") = i + 1

                    Next
                    rptBloodBagStock.DataSource = tblMain
                    rptBloodBagStock.DataBind()
                    LBLnodataApproved.Visible = False
                    spanDonorCount.Visible = True

                    Dim gen As New GenFunction
                    ' Runs only when rows exist, and fires the client click handler of the first
                    ' row with class TableData inside DIVrepeater1.
                    gen.RunScript(Me, "$('#DIVrepeater1').find('table').find('tr.TableData:first').click();", True)
                Else
                    ' Binding Nothing clears any items rendered earlier.
                    rptBloodBagStock.DataSource = Nothing
                    rptBloodBagStock.DataBind()
                    LBLnodataApproved.Visible = True
                    spanDonorCount.Visible = False

                End If

            End If
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Sub InitializeContents()
        Try

            InitializeRPTcontainerApproved()
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        ' Wrapping the script in document-ready delays it until the DOM has loaded.
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ' The key joins a timestamp to the second with a random number, so two registrations in
        ' the same second still get different keys.
        ScriptManager.RegisterClientScriptBlock(Page, Me.GetType(), Date.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    Protected Sub rptBloodBagStock_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptBloodBagStock.ItemCommand
        If e.CommandName = "Print" Then
            ' Both commands only pass the trimmed command argument to a client function and change
            ' no server data.
            RunScript("processPrinting('" & e.CommandArgument.ToString().Trim() & "');", True)
        ElseIf e.CommandName = "CrossMatch" Then
            RunScript("processCrossMatch('" & e.CommandArgument.ToString().Trim() & "');", True)
        End If
    End Sub

    Protected Sub btnStatusProcess_ServerClick(sender As Object, e As EventArgs) Handles btnStatusProcess.ServerClick
        Try
            Dim reqcode As String = hidReuestCode.Value.Trim()

            Dim objbb As New BloodBankBLL
            Dim tbl As DataTable = objbb.NSstatusInfoList(reqcode, Trim(Session("HoCode")))

            If tbl.Rows.Count > 0 Then
                tbl.Columns.Add("SlNo").SetOrdinal(0)
                For i As Int32 = 0 To tbl.Rows.Count - 1
                    tbl.Rows(i)("SlNo") = i + 1
                Next
                grdStatusInfo.DataSource = tbl
                grdStatusInfo.DataBind()
                spnCount.InnerHtml = "Number of bags : " & tbl.Rows.Count
                spnCount.Visible = True
                ' The request code comes from a client-side field, so it is HTML-encoded before it
                ' is shown.
                LBLdetail.Text = "Details - Request# : " & HttpUtility.HtmlEncode(reqcode)
            Else
                grdStatusInfo.DataSource = Nothing
                grdStatusInfo.DataBind()
                spnCount.InnerHtml = "Number of bags  : " & 0
                spnCount.Visible = True
                LBLdetail.Text = ""
            End If

            'to show the donor who are replaced
            Dim DonorReplCount As Integer = 0
            ' Counts rows whose PT_NO equals this page's pt_no and skips null PT_NO values; rows
            ' P1, P1 and null with pt_no P1 give a count of 2.
            If tbl.Rows.Count > 0 Then
                For Each row As DataRow In tbl.Rows
                    If IsDBNull(row("PT_NO")) = False Then
                        If (row("PT_NO") = Request("pt_no")) Then
                            DonorReplCount = DonorReplCount + 1
                        End If
                    End If
                Next
                If DonorReplCount > 0 Then
                    ' This overwrites spanDonorCount, which the repeater load made visible.
                    spanDonorCount.InnerHtml = " Number of Replacement Donor(s) : " & DonorReplCount
                Else
                    spanDonorCount.InnerHtml = "No Replacement Donor(s) "
                End If

            Else
                spanDonorCount.InnerHtml = "No Replacement Donor(s) "
            End If
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
