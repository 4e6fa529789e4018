''' <summary>
''' Checks that a plain GET of the page renders each search field and both buttons, found by their
''' id attributes.
''' </summary>
Public Class PageTests
    <Fact>
    Public Sub PageOpensWithItsSearchForm()
        Dim page = GetPage()
        For Each id In {"txtPtNo", "txtFromDate", "txtToDate", "txtInvestigation", "txtBillNo", "txtPtName", "txtDoctor", "cmbSearch", "btnSearch", "btnClear"}
            Assert.Contains("id=""" & id & """", page)
        Next
    End Sub
End Class
