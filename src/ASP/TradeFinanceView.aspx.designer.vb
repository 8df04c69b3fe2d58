Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class tradefinanceview_aspx
        Inherits Global.TradeFinanceView

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/TradeFinanceView.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(11) As String
                dependencies(0) = "~/UserControls/TradeFinanceMenu.ascx.vb"
                dependencies(1) = "~/UserControls/TradeFinanceGrid.ascx.vb"
                dependencies(2) = "~/UserControls/VerticalMenu.ascx"
                dependencies(3) = "~/HelpDesk.master"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(5) = "~/UserControls/TradeFinanceGrid.ascx"
                dependencies(6) = "~/UserControls/TradeFinanceMenu.ascx"
                dependencies(7) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(8) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(9) = "~/HelpDesk.master.vb"
                dependencies(10) = "~/TradeFinanceView.aspx"
                dependencies(11) = "~/TradeFinanceView.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControluxTradeFinanceMenu() As usercontrols_tradefinancemenu_ascx
            Dim menuControl As New usercontrols_tradefinancemenu_ascx()
            uxTradeFinanceMenu = menuControl
            menuControl.InitializeAsUserControl(Me.Page)
            menuControl.ID = "uxTradeFinanceMenu"
            Return menuControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As BoundField
            Dim field As New BoundField()
            field.DataField = "LCID"
            field.HeaderText = "System Id"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As BoundField
            Dim field As New BoundField()
            field.DataField = "LcStatus"
            field.HeaderText = "Type"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As BoundField
            Dim field As New BoundField()
            field.DataField = "LCDate"
            field.HeaderText = "Date"
            field.DataFormatString = "{0:dd/MM/yyyy}"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As BoundField
            Dim field As New BoundField()
            field.DataField = "CreatedBy"
            field.HeaderText = "Issuer"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As BoundField
            Dim field As New BoundField()
            field.DataField = "LcDescription"
            field.HtmlEncode = False
            field.HeaderText = "Description"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As DataControlFieldCollection)
            Dim systemIdField As BoundField = __BuildControl__control3()
            __ctrl.Add(systemIdField)
            Dim typeField As BoundField = __BuildControl__control4()
            __ctrl.Add(typeField)
            Dim dateField As BoundField = __BuildControl__control5()
            __ctrl.Add(dateField)
            Dim issuerField As BoundField = __BuildControl__control6()
            __ctrl.Add(issuerField)
            Dim descriptionField As BoundField = __BuildControl__control7()
            __ctrl.Add(descriptionField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLCTaskGrid() As GridView
            Dim grid As New GridView()
            uxLCTaskGrid = grid
            grid.TemplateControl = Me
            grid.SkinID = "GridView"
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "uxLCTaskGrid"
            grid.AllowPaging = True
            grid.AutoGenerateColumns = False
            grid.Visible = False
            grid.Width = New Unit(760.0R, UnitType.Pixel)
            __BuildControl__control2(grid.Columns)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTradeFinanceGrid() As usercontrols_tradefinancegrid_ascx
            Dim gridControl As New usercontrols_tradefinancegrid_ascx()
            TradeFinanceGrid = gridControl
            gridControl.InitializeAsUserControl(Me.Page)
            gridControl.ID = "TradeFinanceGrid"
            Return gridControl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Name"
            field.DataField = "ProductName"
            __BuildControl__control10(field.HeaderStyle)
            __BuildControl__control11(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "CCY"
            field.DataField = "CurrencyCode"
            __BuildControl__control13(field.HeaderStyle)
            __BuildControl__control14(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Total Amount"
            field.DataFormatString = "{0:#0.00}"
            field.DataField = "Amount"
            __BuildControl__control16(field.HeaderStyle)
            __BuildControl__control17(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As DataControlFieldCollection)
            Dim nameField As BoundField = __BuildControl__control9()
            __ctrl.Add(nameField)
            Dim currencyField As BoundField = __BuildControl__control12()
            __ctrl.Add(currencyField)
            Dim amountField As BoundField = __BuildControl__control15()
            __ctrl.Add(amountField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControluxOutstandingGrid() As GridView
            Dim grid As New GridView()
            uxOutstandingGrid = grid
            grid.TemplateControl = Me
            grid.SkinID = "GridView"
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "uxOutstandingGrid"
            grid.AllowPaging = True
            grid.AutoGenerateColumns = False
            grid.Width = New Unit(880.0R, UnitType.Pixel)
            __BuildControl__control8(grid.Columns)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim menuControl As usercontrols_tradefinancemenu_ascx
            Dim taskGrid As GridView
            Dim financeGrid As usercontrols_tradefinancegrid_ascx
            Dim outstandingGrid As GridView
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 389, True))
            menuControl = __BuildControluxTradeFinanceMenu()
            parser.AddParsedSubObject(menuControl)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(389, 378, True))
            taskGrid = __BuildControluxLCTaskGrid()
            parser.AddParsedSubObject(taskGrid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                            <td align=""left"" valign=""top"" style=""border:0;"">" & vbCrLf & "                                "))
            financeGrid = __BuildControlTradeFinanceGrid()
            parser.AddParsedSubObject(financeGrid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(767, 458, True))
            outstandingGrid = __BuildControluxOutstandingGrid()
            parser.AddParsedSubObject(outstandingGrid)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1225, 2167, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As tradefinanceview_aspx)
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Theme = "bank_theme1"
            InitializeCulture()
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2110665582
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
