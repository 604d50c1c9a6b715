Imports System.Configuration
Imports System.Data.Common

Namespace Pelravia.Practices.EnterpriseLibrary.Data

    ''' <summary>
    ''' A database named by a Web.config connection string, reached through that string's provider.
    ''' </summary>
    Public Class Database

        Private ReadOnly settings As ConnectionStringSettings

        Public Sub New(ByVal connectionStringName As String)
            settings = ConfigurationManager.ConnectionStrings(connectionStringName)
        End Sub

        ''' <summary>
        ''' A new, closed connection of the provider registered in Web.config under the string's
        ''' providerName.
        ''' </summary>
        Public Function CreateConnection() As DbConnection
            Dim connection As DbConnection = DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
            connection.ConnectionString = settings.ConnectionString
            Return connection
        End Function

    End Class

End Namespace
