''' <summary>
''' Checks both lookups: a prefix, in either case, returns a code-to-name map under "d". Text found
''' only inside a name, or nowhere, gives an empty map.
''' </summary>
Public Class LookUpTests
    <Theory>
    <InlineData("GetInvestigations", "ct", "{""d"":{""CT01"":""CT BRAIN"",""CT02"":""CT CHEST""}}")>
    <InlineData("GetDoctors", "as", "{""d"":{""D02"":""ASHA MENON""}}")>
    <InlineData("GetInvestigations", "brain", "{""d"":{}}")>
    <InlineData("GetDoctors", "zz", "{""d"":{}}")>
    Public Sub PageMethodReturnsTheMatchesOfAPrefixWithTheirCodes(method As String, text As String, expected As String)
        Assert.Equal(expected, CallPageMethod(method, "{""text"":""" & text & """}"))
    End Sub
End Class
