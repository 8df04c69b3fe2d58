' Stand-in for the HelpDesk web service, which is outside this code: its client answers each call
' from HelpDesk.xml beside this dll, read anew every time, so the data can change while the site runs.
Namespace MelleLio.WsHelpDesk.Proxy
    Public Class RequestClient

        ''' <summary>
        ''' The sum of the outstanding items of the account and org element, by product and currency.
        ''' </summary>
        Public Function Load_OutstandingAmount(ByVal accountId As Integer, ByVal orgElementId As Integer) As DataSet
            Dim result As New DataSet
            Dim table As DataTable = result.Tables.Add("OutstandingAmount")
            table.Columns.Add("ProductName")
            table.Columns.Add("CurrencyCode")
            table.Columns.Add("Amount", GetType(Decimal))
            Dim totals = From item As DataRow In ReadData().Tables("OutstandingItem").Rows
                         Where CInt(item("AccountId")) = accountId AndAlso CInt(item("OrgElementId")) = orgElementId
                         Group By ProductName = CStr(item("ProductName")), CurrencyCode = CStr(item("CurrencyCode"))
                         Into Amount = Sum(Decimal.Parse(CStr(item("Amount")), Globalization.CultureInfo.InvariantCulture))
            For Each total In totals
                table.Rows.Add(total.ProductName, total.CurrencyCode, total.Amount)
            Next
            Return result
        End Function

        ''' <summary>
        ''' The ongoing tasks of the org element.
        ''' </summary>
        Public Function Load_OngoingTasks(ByVal orgElementId As Integer) As DataSet
            Dim result As New DataSet
            Dim table As DataTable = result.Tables.Add("OngoingTask")
            table.Columns.Add("LCID")
            table.Columns.Add("LcStatus")
            table.Columns.Add("LCDate", GetType(Date))
            table.Columns.Add("CreatedBy")
            table.Columns.Add("LcDescription")
            For Each task As DataRow In ReadData().Tables("OngoingTask").Rows
                If CInt(task("OrgElementId")) = orgElementId Then
                    table.Rows.Add(task("LCID"), task("LcStatus"), Xml.XmlConvert.ToDateTime(CStr(task("LCDate")), Xml.XmlDateTimeSerializationMode.Unspecified), task("CreatedBy"), task("LcDescription"))
                End If
            Next
            Return result
        End Function

        Private Function ReadData() As DataSet
            ' CodeBase, not Location: ASP.NET runs a shadow copy of bin, without the data file.
            Dim folder As String = IO.Path.GetDirectoryName(New Uri(GetType(RequestClient).Assembly.CodeBase).LocalPath)
            Dim data As New DataSet
            data.ReadXml(IO.Path.Combine(folder, "HelpDesk.xml"))
            Return data
        End Function
    End Class
End Namespace
