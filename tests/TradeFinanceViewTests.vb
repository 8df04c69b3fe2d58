Public Class TradeFinanceViewTests
    Private Shared ReadOnly Host As PageHost = PageHost.Create()

    <Fact>
    Public Sub RendersInsideTheMasterPage()
        Dim status As Integer
        Dim html As String = Host.Pipeline(status)
        Assert.Equal(200, status)
        Assert.Contains("<form method=""post"" action=""TradeFinanceView.aspx"" id=""ctl00_HelpDeskForm"">", html)
        Assert.Contains("<h3>Outstanding Amount</h3>", html)
        ' An empty session is account 0 and org element 0, not a failed load.
        Assert.DoesNotContain("alert(", html)
    End Sub

    <Fact>
    Public Sub BindsTheOutstandingAmountsOfTheSessionsAccount()
        Dim isImport As Boolean
        Dim html As String = Host.WithSession("7", "3", isImport)
        Assert.Contains("<td align=""left"">Import LC</td><td align=""left"">USD</td><td align=""left"">30.75</td>", html)
        Assert.Contains("<td align=""left"">Import LC</td><td align=""left"">EUR</td><td align=""left"">5.00</td>", html)
        Assert.DoesNotContain("1000.00", html)
        Assert.DoesNotContain("Export LC", html)
        Assert.True(isImport)
    End Sub

    <Fact>
    Public Sub ShowsTheMessageWhenTheAccountIsNotANumber()
        Dim isImport As Boolean
        Dim html As String = Host.WithSession("abc", "3", isImport)
        Assert.Contains("alert('Conversion from string \""abc\"" to type \u0027Integer\u0027 is not valid.');", html)
        Assert.DoesNotContain("<td align=""left"">", html)
        Assert.Contains("</html>", html)
    End Sub
End Class
