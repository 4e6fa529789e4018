Partial Class Radiology_RadiologyBillSearch
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Each query opens its own connection from the "HIS" connection string, which is read once
    ''' when the class is first used.
    ''' </summary>
    Private Shared ReadOnly ConnectionString As String = ConfigurationManager.ConnectionStrings("HIS").ConnectionString

    ' Runs sql with the given pairs of parameter name and value, and returns its rows.
    Private Shared Function Query(ByVal sql As String, ByVal ParamArray parameters() As Object) As DataTable
        Dim table As New DataTable()
        Using connection As New NpgsqlConnection(ConnectionString), adapter As New NpgsqlDataAdapter(sql, connection)
            ' The parameters must come in name/value pairs, so Query(sql, "text", "ra") adds @text
            ' = "ra"; an odd count makes parameters(i + 1) run past the end.
            For i As Integer = 0 To parameters.Length - 1 Step 2
                adapter.SelectCommand.Parameters.AddWithValue(parameters(i), parameters(i + 1))
            Next
            adapter.Fill(table)
        End Using
        Return table
    End Function

    ' Names that start with text, by their codes, from sql's two columns.
    Private Shared Function LookUp(ByVal sql As String, ByVal text As String) As Dictionary(Of String, String)
        ' Column 0 becomes the key and column 1 the value, so a code that appears twice makes
        ' ToDictionary throw.
        Return Query(sql, "text", text).Rows.Cast(Of DataRow)().ToDictionary(Function(row) CStr(row(0)), Function(row) CStr(row(1)))
    End Function

    <WebMethod()>
    Public Shared Function GetInvestigations(ByVal text As String) As Dictionary(Of String, String)
        ' ILIKE with a trailing '%' gives a case-insensitive prefix match, so "ra" finds "Radius";
        ' a '%' or '_' typed in text also acts as a wildcard.
        Return LookUp("SELECT pdc_code, pdc_desc FROM investigation WHERE pdc_desc ILIKE @text || '%' ORDER BY pdc_desc", text)
    End Function

    <WebMethod()>
    Public Shared Function GetDoctors(ByVal text As String) As Dictionary(Of String, String)
        Return LookUp("SELECT doc_code, doc_name FROM doctor WHERE doc_name ILIKE @text || '%' ORDER BY doc_name", text)
    End Function

    ' Accepts the bill for radiology: its lines get the next radiology order no, unless they have one. Returns the no.
    <WebMethod()>
    Public Shared Function CollectSample(ByVal ptNo As String, ByVal billNo As String, ByVal billSlno As String, ByVal billDate As String) As String
        ' The bill CTE keeps only the bill matching all four keys. orderno takes the largest
        ' existing order no on its lines and draws a new sequence value only when there is none.
        ' The UPDATE then writes that no to every line of the bill. RETURNING yields one identical
        ' row per line, so Rows(0) suffices, but a bill with no match returns no rows and Rows(0)
        ' fails.
        Return CStr(Query("WITH bill AS (SELECT bm_no FROM bill_master WHERE bm_no = @billno AND bmc_slno = @slno AND pt_no = @ptno AND bmd_date = @date), " &
            "orderno AS (SELECT COALESCE((SELECT max(bdc_radorderno) FROM bill_detail WHERE bm_no IN (SELECT bm_no FROM bill)), nextval('radiology_order_seq')::text) AS no) " &
            "UPDATE bill_detail SET bdc_radorderno = orderno.no FROM orderno WHERE bm_no IN (SELECT bm_no FROM bill) RETURNING orderno.no",
            "ptno", ptNo, "billno", billNo, "slno", billSlno, "date", CDate(billDate)).Rows(0)(0))
    End Function

    ' Lists the bill lines that meet every criterion given; an empty one is left out.
    Protected Sub btnSearch_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.ServerClick
        ' Quoted aliases keep upper-case column names, which PostgreSQL would otherwise fold to
        ' lower case. Dates are read day first. For the name, mode ST matches the start, ED the
        ' end and EX the whole name, while any other mode, such as "AW", matches anywhere: "ram"
        ' with ED becomes '%ram'.
        RptBillDetails.DataSource = Query("SELECT p.pt_no ""PT_NO"", p.ptc_name ""PTC_NAME"", p.ptc_sex ""PTC_SEX"", b.bm_no, b.bmc_slno ""BMC_SLNO"", " &
            "b.bmd_date, b.bmc_cacr, i.pdc_desc, d.bdc_radorderno, b.bmc_cancel ""BMC_CANCEL"", d.bdn_refundamt ""BDN_REFUNDAMT"" " &
            "FROM bill_master b JOIN patient p ON p.pt_no = b.pt_no JOIN bill_detail d ON d.bm_no = b.bm_no JOIN investigation i ON i.pdc_code = d.pdc_code " &
            "WHERE (@ptno = '' OR b.pt_no = @ptno) " &
            "AND (@from = '' OR b.bmd_date >= to_date(@from, 'DD/MM/YYYY')) AND (@to = '' OR b.bmd_date <= to_date(@to, 'DD/MM/YYYY')) " &
            "AND (@investigation = '' OR d.pdc_code = @investigation) AND (@billno = '' OR b.bm_no = @billno) " &
            "AND (@name = '' OR p.ptc_name ILIKE CASE @mode WHEN 'ST' THEN @name || '%' WHEN 'ED' THEN '%' || @name WHEN 'EX' THEN @name ELSE '%' || @name || '%' END) " &
            "AND (@doctor = '' OR b.doc_code = @doctor) ORDER BY b.bmd_date, b.bm_no",
            "ptno", txtPtNo.Value, "from", txtFromDate.Value, "to", txtToDate.Value, "investigation", hidInvestigation.Value,
            "billno", txtBillNo.Value, "name", txtPtName.Value, "mode", cmbSearch.Value, "doctor", HidDoctor.Value)
        RptBillDetails.DataBind()
    End Sub

    Protected Sub btnClear_ServerClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.ServerClick
        ' The hidden code fields are cleared along with the visible text, so a stale code cannot
        ' keep filtering the next search.
        For Each field As HtmlInputControl In New HtmlInputControl() {txtPtNo, txtFromDate, txtToDate, txtInvestigation, hidInvestigation, txtBillNo, txtPtName, txtDoctor, HidDoctor}
            field.Value = ""
        Next
        cmbSearch.Value = "AW"
        ' Binding Nothing empties the repeater's rows.
        RptBillDetails.DataSource = Nothing
        RptBillDetails.DataBind()
    End Sub
End Class
