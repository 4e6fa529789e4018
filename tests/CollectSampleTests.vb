''' <summary>
''' Checks that collecting a sample for a listed bill gives it a numeric order number. The number
''' then shows on every search row of that bill, and collecting again returns the same number. Two
''' different bills get different numbers.
''' </summary>
Public Class CollectSampleTests
    ' Accepts the bill of the first row that a search for billNo lists, with the keys of its hidden fields.
    Private Shared Function CollectSample(billNo As String) As String
        Dim page = Post(GetPage(), "btnSearch", "txtBillNo", billNo)
        ' Takes the values of hidden inputs whose id ends in "_0", which are the first row's, and
        ' passes those at indexes 1 to 4 in order.
        Dim keys = Regex.Matches(page, "_0"" type=""hidden"" value=""([^""]*)""").Select(Function(m) m.Groups(1).Value).ToArray()
        Dim answer = CallPageMethod("CollectSample", $"{{""ptNo"":""{keys(1)}"",""billNo"":""{keys(2)}"",""billSlno"":""{keys(3)}"",""billDate"":""{keys(4)}""}}")
        Return Json.JsonDocument.Parse(answer).RootElement.GetProperty("d").GetString()
    End Function

    <Fact>
    Public Sub BillGetsAnOrderNoThatTheListShowsAndKeeps()
        Dim orderNo = CollectSample("000102")
        Assert.Matches("^\d+$", orderNo)
        ' The search for bill 000102 lists two lines, and both carry the order number in column 8.
        Assert.Equal({orderNo, orderNo}, Rows(Post(GetPage(), "btnSearch", "txtBillNo", "000102")).Select(Function(row) row(8)))
        Assert.Equal(orderNo, CollectSample("000102"))
    End Sub

    <Fact>
    Public Sub TwoBillsGetTwoOrderNos()
        Assert.NotEqual(CollectSample("000103"), CollectSample("000104"))
    End Sub
End Class
