''' <summary>
''' xUnit facts that render TradeFinanceView.aspx through one PageHost and check its HTML. One fact
''' runs the full request pipeline with an empty session. The others put an account and org element
''' in the session, with data from the tests' HelpDesk.xml. The paging fact needs a GET first,
''' because its postback reuses that response's view state and event validation.
''' </summary>
Public Class TradeFinanceViewTests
    ''' <summary>
    ''' The field is shared, so the site is copied and hosted only once for all the facts.
    ''' </summary>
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
        ' The eleventh sum is on the grid's second page, reached by a postback of its pager link.
        Dim field = Function(name As String) HttpUtility.UrlEncode(Text.RegularExpressions.Regex.Match(html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value)
        ' The grid's unique id joins its parts with $, which is encoded as %24. The argument
        ' Page$2 asks the grid for its second page.
        Dim page2 As String = Host.WithSession("7", "3", isImport, "__EVENTTARGET=ctl00%24CPH_HelpDesk%24uxOutstandingGrid&__EVENTARGUMENT=Page%242&__VIEWSTATE=" & field("__VIEWSTATE") & "&__EVENTVALIDATION=" & field("__EVENTVALIDATION"))
        Assert.Contains("<td align=""left"">Guarantee</td><td align=""left"">C9</td><td align=""left"">9.00</td>", page2)
        Assert.DoesNotContain("30.75", page2)
    End Sub

    <Fact>
    Public Sub ShowsTheMessageWhenTheAccountIsNotANumber()
        Dim isImport As Boolean
        Dim html As String = Host.WithSession("abc", "3", isImport)
        Assert.Contains("alert('Conversion from string \""abc\"" to type \u0027Integer\u0027 is not valid.');", html)
        Assert.DoesNotContain("<td align=""left"">", html)
        ' The page still renders to the end after the failed conversion.
        Assert.Contains("</html>", html)
    End Sub
End Class
