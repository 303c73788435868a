Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>Blood bank queries of the nursing station's Blood Request Status page.</summary>
    Public Class BloodBankBLL

        ''' <summary>The blood requisitions raised for the patient in the hospital, newest first.</summary>
        Public Function DonorDetailsRequestFrmNS(ByVal ptNo As String, ByVal hoCode As String) As DataTable
            ' The correlated subquery folds each request's component names into one string, sorted
            ' by name and joined with the literal '-nbsp-'. COALESCE turns a request with no
            ' components into an empty string rather than null. The LEFT JOIN keeps requests with
            ' no matching department row, whose USC_NAME is then null. Requests made at the same
            ' time are ordered by br_code. The quoted aliases keep their exact case, since
            ' PostgreSQL folds unquoted names to lower case.
            Return FillTable("SELECT r.br_code AS ""BR_CODE"", r.br_requesteddt AS ""BR_REQUESTEDDT"", " &
                "r.br_requireddt AS ""BR_REQUIREDDT"", " &
                "COALESCE((SELECT string_agg(c.component_name, '-nbsp-' ORDER BY c.component_name) " &
                "FROM bb_request_component c WHERE c.br_code = r.br_code), '') AS ""RequstedComponents"", " &
                "d.usc_name AS ""USC_NAME"" " &
                "FROM bb_request r LEFT JOIN bb_department d ON d.usc_code = r.usc_code " &
                "WHERE r.pt_no = @ptNo AND r.ho_code = @hoCode ORDER BY r.br_requesteddt DESC, r.br_code",
                New NpgsqlParameter("ptNo", ptNo), New NpgsqlParameter("hoCode", hoCode))
        End Function

        ''' <summary>The bags issued against the request, with the patient each bag's donor replaced for.</summary>
        Public Function NSstatusInfoList(ByVal requestCode As String, ByVal hoCode As String) As DataTable
            ' The hospital is checked through the joined request, so a request code that belongs
            ' to another hospital returns no rows; rows are ordered by bag number.
            Return FillTable("SELECT b.bag_no AS ""BagNo"", b.blood_group AS ""BLOODGROUP"", " &
                "b.issue_status AS ""ISStatus"", b.crossmatch_status AS ""CMStatus"", " &
                "b.process_status AS ""Processstat"", b.return_status AS ""Returnstat"", " &
                "b.remarks AS ""Remarks"", b.donor_pt_no AS ""PT_NO"" " &
                "FROM bb_bag b JOIN bb_request r ON r.br_code = b.br_code " &
                "WHERE b.br_code = @requestCode AND r.ho_code = @hoCode ORDER BY b.bag_no",
                New NpgsqlParameter("requestCode", requestCode), New NpgsqlParameter("hoCode", hoCode))
        End Function

        ''' <summary>
        ''' Each call opens its own connection from the BloodBank connection string. Database errors
        ''' reach the caller, and a query with no matches gives a table with columns but no rows.
        ''' </summary>
        Private Function FillTable(ByVal sql As String, ByVal ParamArray parameters() As NpgsqlParameter) As DataTable
            Dim tbl As New DataTable
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("BloodBank").ConnectionString)
                Using cmd As New NpgsqlCommand(sql, con)
                    ' The parameters bind by name to the @ placeholders, so the values never enter
                    ' the SQL text.
                    cmd.Parameters.AddRange(parameters)
                    Using adapter As New NpgsqlDataAdapter(cmd)
                        ' Fill opens the closed connection itself and closes it afterwards; the
                        ' Using blocks still dispose everything if Fill throws.
                        adapter.Fill(tbl)
                    End Using
                End Using
            End Using
            Return tbl
        End Function
    End Class
End Namespace
