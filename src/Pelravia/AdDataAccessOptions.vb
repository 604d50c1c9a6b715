Namespace Pelravia.Bank

    ''' <summary>
    ''' Options for the bank's data access; the corporate login page only creates one.
    ''' </summary>
    Public Class AdDataAccessOptions
    End Class

End Namespace
