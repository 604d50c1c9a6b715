Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

' Jobs of the running site (README's start command), used over HTTP as a browser would.
Public Class CorporateLoginUsersPageTests

    ''' <summary>
    ''' Exercises the help-desk corporate login page over HTTP as a browser would. Each page test
    ''' first calls Open, which signs a user in through SignIn.axd, and then Post replays the form
    ''' using hidden fields scraped from the last response. The page field holds that last response:
    ''' Post reads it and then overwrites it, and the asserts inspect it. The submit test also reads
    ''' the saved row from PostgreSQL to check that neither password is stored as typed.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:8080/"
    ''' <summary>
    ''' The cookie container keeps the ASP.NET session cookie, so the user that SignIn.axd puts in
    ''' the session is still there on later posts.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Private page As String

    Private Sub Open(Optional ByVal userId As Integer = 7)
        ' The handler redirects to CorporateLoginUsers.aspx and HttpClient follows redirects by
        ' default, so page ends up holding the form's HTML rather than the redirect reply.
        page = client.GetStringAsync(Site & "SignIn.axd?UserId=" & userId).Result
    End Sub

    ' Posts the form back with the given fields and button, as the page last sent it.
    Private Sub Post(ByVal button As String, ParamArray fields As String())
        Dim form As New Dictionary(Of String, String)
        For Each name As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            ' If a hidden field isn't found, Groups(1).Value is an empty string and the field is
            ' posted empty.
            form(name) = Regex.Match(page, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value
        Next
        Dim boxes As String() = {"uxLoginName", "uxPassword", "uxConfirmPassword", "uxTranPass", "uxTranConfPass"}
        ' Fields fill the boxes by position, so Post("uxCancel", "corpcancel", "Secret1", "", "",
        ' "") fills all five. Fewer fields leave the later boxes unposted, and more than five
        ' throw.
        For i As Integer = 0 To fields.Length - 1
            ' Controls inside the master's CPH_HelpDesk placeholder post under this prefixed
            ' unique name, not their bare ID.
            form("ctl00$CPH_HelpDesk$" & boxes(i)) = fields(i)
        Next
        ' Posting the button's name with a value is how ASP.NET learns which button raised the
        ' postback.
        form("ctl00$CPH_HelpDesk$" & button) = button
        page = client.PostAsync(Site & "CorporateLoginUsers.aspx", New FormUrlEncodedContent(form)).Result.Content.ReadAsStringAsync().Result
    End Sub

    Private Shared Function Alert(ByVal message As String) As String
        ' Builds the same script text as MessageBox.Show, escaping and quotes included, so the
        ' asserts match it exactly.
        Return "alert(" & Web.HttpUtility.JavaScriptStringEncode(message, True) & ");"
    End Function

    Private Function LoginNameBox() As String
        ' After a reset the login box renders with no value attribute, which the tests check
        ' against this whole tag.
        Return Regex.Match(page, "<input[^>]*uxLoginName[^>]*>").Value
    End Function

    <Fact>
    Public Sub OpenShowsTheFormInTheMasterPageWithTheTheme()
        Open()
        Assert.Contains("App_Themes/bank_theme1/bank_theme1.css", page)
        Assert.Matches("<form method=""post"" action=""CorporateLoginUsers.aspx""", page)
        Assert.Contains("Corporate Login Name And Password", page)
        Assert.Contains("Confirm&nbsp;Trans.&nbsp;PassWord", page)
        Assert.Contains("uxTranConfPass", page)
        Assert.Contains("value=""Cancel""", page)
        Assert.EndsWith("</html>", page.TrimEnd())
    End Sub

    <Fact>
    Public Sub SubmitSavesTheLoginWithEncryptedPasswordsAndEmptiesTheForm()
        ' A fresh name each run keeps the insert clear of an existing row, since a repeated login
        ' name fails, as the taken-name test shows.
        Dim loginName As String = "corp" & Guid.NewGuid().ToString("N")
        Open(42)
        Post("uxSubmit", loginName, "Secret1", "Secret1", "Trans1", "Trans1")
        Assert.Contains(Alert("Corporate Users created successfully."), page)
        Assert.DoesNotContain("value=", LoginNameBox())

        Using connection As New NpgsqlConnection("Host=localhost;Database=bank;Username=bank;Password=bank")
            connection.Open()
            Using command As New NpgsqlCommand("SELECT created_by, password, transaction_password FROM corporate_login_users WHERE login_name = @loginName", connection)
                command.Parameters.AddWithValue("loginName", loginName)
                Using reader As NpgsqlDataReader = command.ExecuteReader()
                    Assert.True(reader.Read())
                    ' The 42 passed to Open becomes the session's UserId and is saved as
                    ' created_by.
                    Assert.Equal("42", reader.GetString(0))
                    ' The passwords are stored as bytes, so they are decoded here only to check
                    ' that the plain text doesn't appear in them.
                    Dim password As String = Encoding.UTF8.GetString(CType(reader(1), Byte()))
                    Dim transactionPassword As String = Encoding.UTF8.GetString(CType(reader(2), Byte()))
                    Assert.DoesNotContain("Secret1", password)
                    Assert.DoesNotContain("Trans1", transactionPassword)
                    Assert.NotEqual(password, transactionPassword)
                End Using
            End Using
        End Using
    End Sub

    <Theory>
    <InlineData("Secret1", "Secret2", "Trans1", "Trans1", "Password confirmation does not match.")>
    <InlineData("Secret1", "Secret1", "Trans1", "Trans2", "Transaction Password confirmation does not match")>
    <InlineData("Same1", "Same1", "Same1", "Same1", "Both the Password Should not be same")>
    Public Sub SubmitAlertsEachBrokenRuleAndSavesNothing(ByVal password As String, ByVal confirm As String, ByVal tranPass As String, ByVal tranConf As String, ByVal message As String)
        Open()
        Post("uxSubmit", "corp" & Guid.NewGuid().ToString("N"), password, confirm, tranPass, tranConf)
        Assert.Contains(Alert(message), page)
        Assert.DoesNotContain("created successfully", page)
    End Sub

    <Fact>
    Public Sub SubmitOfAnEmptyLoginNameMarksTheFieldAndSavesNothing()
        Open()
        Post("uxSubmit", "", "Secret1", "Secret1", "Trans1", "Trans1")
        ' Only the required-field validator's visible star appears, and the absence of any alert
        ' shows no save or rule message was reached.
        Assert.Contains("uxvReqLoginName"" style=""color:Red;"">*</span>", page)
        Assert.DoesNotContain("alert(", page)
    End Sub

    <Fact>
    Public Sub SubmitOfATakenLoginNameAlertsTheDatabaseError()
        Dim loginName As String = "corp" & Guid.NewGuid().ToString("N")
        Open()
        Post("uxSubmit", loginName, "Secret1", "Secret1", "Trans1", "Trans1")
        Post("uxSubmit", loginName, "Secret2", "Secret2", "Trans2", "Trans2")
        Assert.Contains("duplicate key value violates unique constraint", page)
        Assert.DoesNotContain("created successfully", page)
        ' On a failed save the form keeps what was typed instead of being emptied.
        Assert.Contains(loginName, LoginNameBox())
    End Sub

    <Fact>
    Public Sub CancelEmptiesTheFormWithoutValidation()
        Open()
        ' The confirmation boxes are left empty here, so a validated post would fail; the absence
        ' of an alert shows Cancel skips validation.
        Post("uxCancel", "corpcancel", "Secret1", "", "", "")
        Assert.DoesNotContain("value=", LoginNameBox())
        Assert.DoesNotContain("alert(", page)
    End Sub

End Class

' CorporateLoginUsers.Validate's rules, called directly.
Public Class ValidateTests

    ''' <summary>
    ''' Validate reports only the first broken rule, checked in this order: password confirmation,
    ''' then transaction confirmation, then sameness. Comparisons are case-sensitive, and the
    ''' Same1/Same2 row shows a mismatch wins over sameness.
    ''' </summary>
    <Theory>
    <InlineData("Secret1", "secret1", "Trans1", "Trans1", "Passwordconfirmationnotmatch")>
    <InlineData("Secret1", "Secret1", "Trans1", "TRANS1", "TransactionPasswordconfirmationnotmatch")>
    <InlineData("Same1", "Same2", "Same1", "Same1", "Passwordconfirmationnotmatch")>
    <InlineData("Same1", "Same1", "Same1", "Same1", "PasswordShouldnotbesame")>
    Public Sub FirstBrokenRuleFails(ByVal password As String, ByVal confirm As String, ByVal tranPass As String, ByVal tranConf As String, ByVal expected As String)
        Dim errorStr As String = Nothing
        Assert.False(New CorporateLoginUsers().Validate(password, confirm, tranPass, tranConf, errorStr))
        Assert.Equal(expected, errorStr)
    End Sub

    <Fact>
    Public Sub MatchingDistinctPasswordsPass()
        Dim errorStr As String = Nothing
        Assert.True(New CorporateLoginUsers().Validate("Secret1", "Secret1", "secret1", "secret1", errorStr))
        ' On success errorStr is left as Nothing.
        Assert.Null(errorStr)
    End Sub

End Class
