' Creates a corporate login user from a form holding a login name and two password pairs. The
' submit handler opens a database connection and transaction, checks page validity and the pairs
' through Validate, and shows a message for each failure code Validate returns. When the pairs
' pass, both confirmed passwords are encrypted, turned into strings and sent with the current
' user's id to a web service proxy. The transaction is then committed and the form is cleared.
Imports Pelravia.WebLibrary
Imports Pelravia.UserControls

Partial Public Class CorporateLoginUsers
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected Sub uxSubmit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSubmit.Click
        Dim errorstr As String
        Dim db As Pelravia.Practices.EnterpriseLibrary.Data.Database = New Pelravia.Practices.EnterpriseLibrary.Data.Database("BankHoConnectionString")
        Dim flag As Boolean = False

        Using conn As System.Data.Common.DbConnection = db.CreateConnection()
            conn.Open()
            Dim trns As System.Data.Common.DbTransaction = conn.BeginTransaction()
            Try
                ' This check runs after the transaction has begun. Leaving here still runs the
                ' Finally block, which closes the connection.
                If Not IsValid Then Exit Sub
                ' Validate writes a failure code into errorstr only when it returns False. The
                ' branches below match those exact codes.
                flag = Validate(uxPassword.Text, uxConfirmPassword.Text, uxTranPass.Text, uxTranConfPass.Text, errorstr)

                If (flag = False) Then
                    If Not String.IsNullOrEmpty(errorstr) Then
                        If (errorstr = "Passwordconfirmationnotmatch") Then
                            MessageBox.Show("Password confirmation does not match.")

                        ElseIf (errorstr = "TransactionPasswordconfirmationnotmatch") Then
                            MessageBox.Show("Transaction Password confirmation does not match")

                        ElseIf (errorstr = "PasswordShouldnotbesame") Then
                            MessageBox.Show("Both the Password Should not be same")
                        End If
                    End If
                    Exit Sub
                End If

                ' After Validate succeeds, each confirmation field equals its password field, so
                ' encrypting the confirmation encrypts the password.
                Dim ebuffer As Byte() = Pelravia.SecurityHelper.Cryptography.Encrypt(uxConfirmPassword.Text)
                Dim convebuffer As String = String.Empty
                ' Each byte becomes one character through Chr, so bytes 72 and 105 give "Hi".
                For Each I As Int32 In ebuffer
                    convebuffer += Chr(I)
                Next
                ebuffer = Nothing

                'Tran Pass Ecryption
                Dim ebuffer1 As Byte() = Pelravia.SecurityHelper.Cryptography.Encrypt(uxTranConfPass.Text)
                Dim convebufferTran As String = String.Empty
                For Each I As Int32 In ebuffer1
                    convebufferTran += Chr(I)
                Next
                ebuffer1 = Nothing

                Dim Clientproxy As New MelleLio.WsHelpDesk.Proxy.AuthenticationClient
                ' The user id is converted with CStr because the proxy call takes a string.
                Clientproxy.SaveCorporateLoginUsers(uxLoginName.Text, convebuffer, CStr(SessionHelper.User.UserId), convebufferTran)
                trns.Commit()
                MessageBox.Show("Corporate Users created successfully.")
                clear()
            Catch ex As Exception
                ' Rollback is called only while the transaction still has a connection.
                If (trns.Connection IsNot Nothing) Then trns.Rollback()
                MessageBox.Show(ex.Message)
            Finally
                trns = Nothing
                db = Nothing
                conn.Close()
            End Try
        End Using
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        clear()
    End Sub

    Private Sub clear()
        PageHelper.ResetControls(0, uxLoginName, uxPassword, uxConfirmPassword, uxTranPass, uxTranConfPass)
    End Sub

    ''' <summary>
    ''' The checks run in order and the first failure wins. All comparisons are case-sensitive. If
    ''' Password and TranPass are both "a1" and each is confirmed, the third check sets
    ''' "PasswordShouldnotbesame". On success, errorStr is left unchanged.
    ''' </summary>
    Public Function Validate(ByVal Password As String, ByVal Confpass As String, ByVal TranPass As String, ByVal ConfTranPass As String, ByRef errorStr As String) As Boolean
        If String.Compare(Password, Confpass, False) <> 0 Then
            errorStr = "Passwordconfirmationnotmatch"
            Return False
        End If

        If String.Compare(TranPass, ConfTranPass, False) <> 0 Then
            errorStr = "TransactionPasswordconfirmationnotmatch"
            Return False
        End If

        If String.Compare(Password, TranPass, False) = 0 Then
            errorStr = "PasswordShouldnotbesame"
            Return False
        End If

        Return True
    End Function

End Class
