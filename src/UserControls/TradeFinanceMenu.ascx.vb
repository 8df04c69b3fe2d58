''' <summary>
''' User control with no code of its own beyond UserControl.
''' </summary>
Public Class UserControls_TradeFinanceMenu
    Inherits System.Web.UI.UserControl
End Class
