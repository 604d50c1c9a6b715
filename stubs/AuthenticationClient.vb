' Stand-in for the help-desk web service's proxy, which can't be had here: it saves the corporate
' login straight into the PostgreSQL table of schema.sql, under Web.config's
' WsHelpDeskConnectionString.
Imports System.Configuration
Imports System.Text
Imports Npgsql

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class AuthenticationClient

        ''' <summary>
        ''' Stores the login. The passwords are kept as the bytes of their UTF-8, as they may hold
        ''' characters, NUL among them, that PostgreSQL text refuses. A taken login name fails with
        ''' the database's message.
        ''' </summary>
        Public Sub SaveCorporateLoginUsers(ByVal loginName As String, ByVal password As String, ByVal createdBy As String, ByVal transactionPassword As String)
            Using connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("WsHelpDeskConnectionString").ConnectionString)
                connection.Open()
                Using command As New NpgsqlCommand("INSERT INTO corporate_login_users (login_name, password, created_by, transaction_password) VALUES (@loginName, @password, @createdBy, @transactionPassword)", connection)
                    command.Parameters.AddWithValue("loginName", loginName)
                    command.Parameters.AddWithValue("password", Encoding.UTF8.GetBytes(password))
                    command.Parameters.AddWithValue("createdBy", createdBy)
                    command.Parameters.AddWithValue("transactionPassword", Encoding.UTF8.GetBytes(transactionPassword))
                    command.ExecuteNonQuery()
                End Using
            End Using
        End Sub

    End Class

End Namespace
