Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tradefinancegrid_ascx
        Inherits Global.UserControls_TradeFinanceGrid
    End Class
End Namespace
