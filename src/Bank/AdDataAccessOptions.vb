Namespace Pelravia.Bank
    Public Class AdDataAccessOptions
    End Class
End Namespace
