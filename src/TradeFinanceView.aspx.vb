' Fills an outstanding-amount grid from a help desk request service, keyed by the session's
' "HelpDesk_AccountId" and SessionHelper.SelectedAccountOrgElementId. Page_Load binds that grid on
' the first request and sets IsImport on the embedded trade finance grid. The paging handler moves
' the grid to the requested page and then rebinds it. LoadOngoingTasks binds the task grid the
' same way, using SessionHelper.SelectedAccountOrgElementId alone. Handlers catch exceptions and
' pass the message to MessageBox.Show instead of letting them escape the page.
Imports System.Web.UI.WebControls
Imports MelleLio.WsHelpDesk.Proxy
Imports Pelravia.Bank
Imports Pelravia.UserControls

Public Class TradeFinanceView
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents uxTradeFinanceMenu As Global.ASP.usercontrols_tradefinancemenu_ascx
    Protected WithEvents uxLCTaskGrid As GridView
    Protected WithEvents TradeFinanceGrid As Global.ASP.usercontrols_tradefinancegrid_ascx
    Protected WithEvents uxOutstandingGrid As GridView

    Private Shared _connectionstringname As String

    ''' <summary>
    ''' Casts the context's profile to the typed profile, hiding the base Page member of the same
    ''' name.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Shadows ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Init
        Try


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Data is bound on the first request and on a page change of the outstanding grid; on
            ' other postbacks its rows come from view state, not from a new call.
            If Not Page.IsPostBack Then
                LoadOutstandingAmount()
                TradeFinanceGrid.IsImport = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LoadOngoingTasks()

        Dim dataset As DataSet

        Dim oHelpDesk As RequestClient

        oHelpDesk = New RequestClient()

        ' LoadOngoingTasks
        dataset = oHelpDesk.Load_OngoingTasks(CInt(SessionHelper.SelectedAccountOrgElementId))


        uxLCTaskGrid.DataSource = dataset
        uxLCTaskGrid.DataBind()

    End Sub
    Private Sub LoadOutstandingAmount()
        Dim dataset As DataSet

        Dim oHelpDesk As RequestClient

        ' Both ids go through CInt, so a session entry that is Nothing becomes 0 and a non-numeric
        ' one throws, landing in the caller's Catch.
        oHelpDesk = New RequestClient()

        ' LoadOutstandingAmount
        dataset = oHelpDesk.Load_OutstandingAmount(CInt(Session("HelpDesk_AccountId")), CInt(SessionHelper.SelectedAccountOrgElementId))


        uxOutstandingGrid.DataSource = dataset
        uxOutstandingGrid.DataBind()

    End Sub

    Protected Sub uxOutstandingGrid_PageIndexChanging(sender As Object, e As GridViewPageEventArgs) Handles uxOutstandingGrid.PageIndexChanging
        Try
            ' PageIndex is set before LoadOutstandingAmount rebinds, so the new DataBind renders
            ' the requested page; rebinding first would show the old one.
            uxOutstandingGrid.PageIndex = e.NewPageIndex
            LoadOutstandingAmount()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Protected Sub uxLCTaskGrid_SelectedIndexChanged(sender As Object, e As EventArgs) Handles uxLCTaskGrid.SelectedIndexChanged

    End Sub

    Protected Sub uxLCTaskGrid_SelectedIndexChanging(sender As Object, e As GridViewSelectEventArgs) Handles uxLCTaskGrid.SelectedIndexChanging

    End Sub
End Class
