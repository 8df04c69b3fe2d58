Namespace Pelravia.Bank
    Public Class SessionHelper
        ''' <summary>
        ''' The org element of the selected account, as the HelpDesk's other pages keep it in the session;
        ''' Nothing when it is not set.
        ''' </summary>
        Public Shared ReadOnly Property SelectedAccountOrgElementId() As Object
            Get
                Return HttpContext.Current.Session("HelpDesk_SelectedAccountOrgElementId")
            End Get
        End Property
    End Class
End Namespace
