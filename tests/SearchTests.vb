''' <summary>
''' Searches through the page's form and checks the listed lines: combined criteria, name-matching
''' modes, an inclusive date range, status marks and clearing. Columns are compared by index into
''' each row's cell texts.
''' </summary>
Public Class SearchTests
    ''' <summary>
    ''' Fields come as alternating names and values, posted to a freshly fetched page with btnSearch
    ''' as the event target.
    ''' </summary>
    Private Shared Function Search(ParamArray fields() As String) As List(Of String())
        Return Rows(Post(GetPage(), "btnSearch", fields))
    End Function

    Private Shared Function Column(rows As List(Of String()), index As Integer) As String
        ' Distinct keeps first-seen order, so rows of bills 000101, 000101 and 000103 give
        ' "000101,000103", and no rows give an empty string.
        Return String.Join(",", rows.Select(Function(row) row(index)).Distinct())
    End Function

    <Fact>
    Public Sub TwoCriteriaListJustTheirLinesWithTheirColumns()
        Dim rows = Search("txtPtNo", "0000000456", "hidInvestigation", "CT01")
        Assert.Equal({"1", "0000000456", "ANITA RAVINDRAN", "F", "000105", "07/03/2026", "CR", "CT BRAIN", "", ""}, Assert.Single(rows))
    End Sub

    <Theory>
    <InlineData("AW", "ravi", "RAVI KUMAR,ANITA RAVINDRAN")>
    <InlineData("ST", "ravi", "RAVI KUMAR")>
    <InlineData("ED", "MATHEW", "JOHN MATHEW")>
    <InlineData("EX", "john mathew", "JOHN MATHEW")>
    <InlineData("EX", "john", "")>
    Public Sub NameMatchesAsSearchModeSays(mode As String, name As String, expected As String)
        ' AW finds "ravi" inside either name and ST only at a name's start. ED matches at the end,
        ' and EX needs the whole name, all ignoring case.
        Assert.Equal(expected, Column(Search("txtPtName", name, "cmbSearch", mode), 2))
    End Sub

    <Fact>
    Public Sub DateRangeIncludesBothBounds()
        ' Bills dated on both bounds, 02/03 and 05/03, are listed.
        Assert.Equal("000102,000103,000104", Column(Search("txtFromDate", "02/03/2026", "txtToDate", "05/03/2026"), 4))
    End Sub

    <Fact>
    Public Sub CancelledBillShowsCNAndRefundedLineRF()
        Dim rows = Search("HidDoctor", "D01")
        Assert.Equal("000101,000103", Column(rows, 4))
        Assert.Equal({"", "CN"}, rows.Select(Function(row) row(9)))
        Assert.Equal("RF", Assert.Single(Search("txtBillNo", "000104"))(9))
    End Sub

    <Fact>
    Public Sub UnknownBillNoListsNothing()
        Assert.Empty(Search("txtBillNo", "999999"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFieldsAndTheList()
        Dim fields = {"cmbSearch", "ED", "txtPtNo", "0000000123", "txtFromDate", "01/03/2026", "txtToDate", "31/03/2026", "txtInvestigation", "CT BRAIN", "hidInvestigation", "CT01",
                      "txtBillNo", "000101", "txtPtName", "KUMAR", "txtDoctor", "ARUN NAIR", "HidDoctor", "D01"}
        Dim searched = Post(GetPage(), "btnSearch", fields)
        Assert.Single(Rows(searched))
        Dim cleared = Post(searched, "btnClear", fields)
        Assert.Empty(Rows(cleared))
        ' Starts at index 3 so that only values are checked and the search mode is skipped; its
        ' reset shows as the selected option instead.
        For i = 3 To fields.Length - 1 Step 2
            Assert.DoesNotContain("value=""" & fields(i) & """", cleared)
        Next
        Assert.Matches("<option selected=""selected"" value=""AW"">", cleared)
    End Sub
End Class
