''' <summary>
''' User control holding an IsImport flag, which the tests read after rendering.
''' </summary>
Public Class UserControls_TradeFinanceGrid
    Inherits System.Web.UI.UserControl

    Public Property IsImport As Boolean
End Class
