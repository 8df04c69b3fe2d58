Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class usercontrols_tradefinancemenu_ascx
        Inherits Global.UserControls_TradeFinanceMenu
    End Class
End Namespace
