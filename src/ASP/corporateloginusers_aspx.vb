' Builds the control tree for a page that collects a login name, a password with its confirmation,
' and a transaction password with its confirmation. Each of these five text boxes has a
' required-field validator, and the page also adds a validation summary, a hidden message label
' and Submit and Cancel buttons. FrameworkInitialize points the page at a shared string resource
' and then runs __BuildControlTree, which sets the master page and theme and registers
' __BuildControlContent1 as the content for the "CPH_HelpDesk" placeholder. That content method
' places the built controls between literal markup, most of it read from the resource by offset.
' The shared fields are filled once by the first constructor and reused by every later instance.
' Every control field assigned here, such as uxLoginName, is inherited from CorporateLoginUsers,
' because this class declares none of them.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Adds only control construction on top of CorporateLoginUsers. The base class sees each
    ''' control through the fields the builder methods set.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class corporateloginusers_aspx
        Inherits Global.CorporateLoginUsers

        ''' <summary>
        ''' Becomes True only after both shared fields below are stored, so later constructions skip
        ''' reading the resource and building the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's static markup. FrameworkInitialize passes it to
        ''' SetStringResourcePointer, so every offset and length in __BuildControlContent1 indexes
        ''' into this one block.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped list of the eight files this page depends on. It is built once and
        ''' registered again on every instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/CorporateLoginUsers.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' In VB the bound is the highest index, so (7) gives eight slots, 0 to 7. Adding a
                ' file means raising the bound as well.
                Dim dependencies(7) As String
                dependencies(0) = "~/UserControls/VerticalMenu.ascx"
                dependencies(1) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(2) = "~/HelpDesk.master"
                dependencies(3) = "~/CorporateLoginUsers.aspx.vb"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(5) = "~/CorporateLoginUsers.aspx"
                dependencies(6) = "~/HelpDesk.master.vb"
                dependencies(7) = "~/UserControls/VerticalMenu.ascx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30,000,000 is about 347 days (30,000,000 / 86,400).
            ' It sits outside the one-time block and is set on every construction.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops page events from being bound by method name, so a handler such as
        ''' Page_Load runs only if it is wired explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlvldSummary() As ValidationSummary
            ' Errors are shown only in a client alert box and never inline, because ShowSummary is
            ' False. Every validator here has ErrorMessage "*", so each empty field adds a "*"
            ' bullet under the header text.
            Dim summary As New ValidationSummary()
            ' The field is set before the control is configured, so the base class refers to this
            ' exact instance.
            vldSummary = summary
            summary.TemplateControl = Me
            summary.ApplyStyleSheetSkin(Me)
            summary.ID = "vldSummary"
            summary.DisplayMode = ValidationSummaryDisplayMode.BulletList
            summary.ShowMessageBox = True
            summary.ShowSummary = False
            summary.HeaderText = "Please refer following error(s)."
            Return summary
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMessageInfo() As Label
            ' The label starts hidden with placeholder text. A message shows only when code sets
            ' Text and makes Visible True.
            Dim messageLabel As New Label()
            uxMessageInfo = messageLabel
            messageLabel.TemplateControl = Me
            messageLabel.ApplyStyleSheetSkin(Me)
            messageLabel.ID = "uxMessageInfo"
            messageLabel.Text = "Label"
            messageLabel.Visible = False
            messageLabel.Font.Bold = True
            messageLabel.ForeColor = System.Drawing.Color.Red
            Return messageLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxLoginName() As TextBox
            Dim loginNameBox As New TextBox()
            uxLoginName = loginNameBox
            loginNameBox.TemplateControl = Me
            loginNameBox.ApplyStyleSheetSkin(Me)
            loginNameBox.ID = "uxLoginName"
            ' The login name box has no MaxLength, unlike the four password boxes, which allow 50
            ' characters each.
            loginNameBox.Width = New Unit(223.0R, UnitType.Pixel)
            Return loginNameBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvReqLoginName() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxvReqLoginName = validator
            validator.TemplateControl = Me
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxvReqLoginName"
            ' ControlToValidate is matched by ID string within the same naming container, so
            ' renaming uxLoginName means changing this value too. Both controls are added to the
            ' same content container.
            validator.ControlToValidate = "uxLoginName"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxPassword() As TextBox
            Dim passwordBox As New TextBox()
            uxPassword = passwordBox
            passwordBox.TemplateControl = Me
            passwordBox.ApplyStyleSheetSkin(Me)
            passwordBox.ID = "uxPassword"
            ' Password mode does not render the typed value back to the browser, so after a
            ' postback the user must type it again.
            passwordBox.TextMode = TextBoxMode.Password
            ' MaxLength becomes the browser's maxlength attribute. It limits typing on the client
            ' and is not a server-side check.
            passwordBox.MaxLength = 50
            passwordBox.Width = New Unit(223.0R, UnitType.Pixel)
            Return passwordBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvReqPassword() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxvReqPassword = validator
            validator.TemplateControl = Me
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxvReqPassword"
            validator.ControlToValidate = "uxPassword"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxConfirmPassword() As TextBox
            ' The confirmation box gets the same mode, length and width as uxPassword. The
            ' validator built here only checks that it is not empty.
            Dim confirmBox As New TextBox()
            uxConfirmPassword = confirmBox
            confirmBox.TemplateControl = Me
            confirmBox.ApplyStyleSheetSkin(Me)
            confirmBox.ID = "uxConfirmPassword"
            confirmBox.TextMode = TextBoxMode.Password
            confirmBox.MaxLength = 50
            confirmBox.Width = New Unit(223.0R, UnitType.Pixel)
            Return confirmBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxvReqConfirmPassword() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxvReqConfirmPassword = validator
            validator.TemplateControl = Me
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxvReqConfirmPassword"
            validator.ControlToValidate = "uxConfirmPassword"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxTranPass() As TextBox
            ' The transaction password pair mirrors the login password pair: Password mode, 50
            ' characters and 223 pixels wide.
            Dim tranPassBox As New TextBox()
            uxTranPass = tranPassBox
            tranPassBox.TemplateControl = Me
            tranPassBox.ApplyStyleSheetSkin(Me)
            tranPassBox.ID = "uxTranPass"
            tranPassBox.TextMode = TextBoxMode.Password
            tranPassBox.MaxLength = 50
            tranPassBox.Width = New Unit(223.0R, UnitType.Pixel)
            Return tranPassBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxruxTranPass() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxruxTranPass = validator
            validator.TemplateControl = Me
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxruxTranPass"
            validator.ControlToValidate = "uxTranPass"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxTranConfPass() As TextBox
            Dim tranConfBox As New TextBox()
            uxTranConfPass = tranConfBox
            tranConfBox.TemplateControl = Me
            tranConfBox.ApplyStyleSheetSkin(Me)
            tranConfBox.ID = "uxTranConfPass"
            tranConfBox.TextMode = TextBoxMode.Password
            tranConfBox.MaxLength = 50
            tranConfBox.Width = New Unit(223.0R, UnitType.Pixel)
            Return tranConfBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxruxTranConfPass() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            uxruxTranConfPass = validator
            validator.TemplateControl = Me
            validator.ApplyStyleSheetSkin(Me)
            validator.ID = "uxruxTranConfPass"
            validator.ControlToValidate = "uxTranConfPass"
            validator.ErrorMessage = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxSubmit() As Button
            Dim submitButton As New Button()
            uxSubmit = submitButton
            submitButton.TemplateControl = Me
            submitButton.ApplyStyleSheetSkin(Me)
            submitButton.ID = "uxSubmit"
            ' The class attribute is written through the raw attribute collection rather than
            ' CssClass. Both buttons share the "submit" class.
            CType(submitButton, IAttributeAccessor).SetAttribute("class", "submit")
            submitButton.Text = "Submit"
            Return submitButton
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxCancel() As Button
            Dim cancelButton As New Button()
            uxCancel = cancelButton
            cancelButton.TemplateControl = Me
            cancelButton.ApplyStyleSheetSkin(Me)
            cancelButton.ID = "uxCancel"
            CType(cancelButton, IAttributeAccessor).SetAttribute("class", "submit")
            cancelButton.Text = "Cancel"
            ' With validation off, Cancel posts back even when every required field is empty, and
            ' none of the five validators runs.
            cancelButton.CausesValidation = False
            Return cancelButton
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim summary As ValidationSummary
            Dim tranPassValidator As RequiredFieldValidator
            Dim tranConfBox As TextBox
            Dim tranConfValidator As RequiredFieldValidator
            Dim submitButton, cancelButton As Button
            Dim messageLabel As Label
            Dim loginNameBox As TextBox
            Dim loginNameValidator As RequiredFieldValidator
            Dim passwordBox As TextBox
            Dim passwordValidator As RequiredFieldValidator
            Dim confirmBox As TextBox
            Dim confirmValidator As RequiredFieldValidator
            Dim tranPassBox As TextBox
            ' AddParsedSubObject appends each object to the Controls collection of __ctrl, the
            ' content container.
            Dim parser As IParserAccessor = __ctrl
            ' Literal controls carry only line breaks and indentation between the server controls.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & vbCrLf & "    "))
            summary = __BuildControlvldSummary()
            parser.AddParsedSubObject(summary)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            messageLabel = __BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageLabel)
            ' Each static block is an offset and length into the shared string resource. The pairs
            ' run back to back (0+1373=1373, 1373+339=1712) and must stay in step with the markup
            ' between the controls.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 1373, True))
            loginNameBox = __BuildControluxLoginName()
            parser.AddParsedSubObject(loginNameBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            loginNameValidator = __BuildControluxvReqLoginName()
            parser.AddParsedSubObject(loginNameValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1373, 339, True))
            passwordBox = __BuildControluxPassword()
            parser.AddParsedSubObject(passwordBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            passwordValidator = __BuildControluxvReqPassword()
            parser.AddParsedSubObject(passwordValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1712, 352, True))
            confirmBox = __BuildControluxConfirmPassword()
            parser.AddParsedSubObject(confirmBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            confirmValidator = __BuildControluxvReqConfirmPassword()
            parser.AddParsedSubObject(confirmValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2064, 356, True))
            tranPassBox = __BuildControluxTranPass()
            parser.AddParsedSubObject(tranPassBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            tranPassValidator = __BuildControluxruxTranPass()
            parser.AddParsedSubObject(tranPassValidator)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2420, 364, True))
            tranConfBox = __BuildControluxTranConfPass()
            parser.AddParsedSubObject(tranConfBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            tranConfValidator = __BuildControluxruxTranConfPass()
            parser.AddParsedSubObject(tranConfValidator)
            ' This literal closes the transaction-password row and opens the centered button row.
            ' It does not come from the resource, so the next offset stays at 2784, which is 2420
            ' + 364.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & vbCrLf & "                    </tr>" & vbCrLf & vbCrLf & "                    <tr class=""bg2"">" & vbCrLf & vbCrLf & "                        <td colspan=""2"" style=""text-align: center"" align=""right"">" & vbCrLf & "                            "))
            submitButton = __BuildControluxSubmit()
            parser.AddParsedSubObject(submitButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            cancelButton = __BuildControluxCancel()
            parser.AddParsedSubObject(cancelButton)
            ' The last block runs from 2784 to 2989 (2784 + 205) and closes the markup after the
            ' Cancel button.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2784, 205, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As corporateloginusers_aspx)
            ' MasterPageFile and Theme can only be set on or before PreInit. Setting them here,
            ' during FrameworkInitialize, meets that rule.
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Theme = "bank_theme1"
            InitializeCulture()
            ' The master page must contain a ContentPlaceHolder with ID "CPH_HelpDesk" for this
            ' content to attach. The builder only runs later, when the template is instantiated.
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            ' Only line breaks are added directly to the page, because all visible content goes
            ' through the master's placeholder.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The resource pointer is set before the tree is built, so any later
            ' CreateResourceBasedLiteralControl call reads from the shared markup.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput turns on request validation for form, query string and cookie values.
            ' Input judged dangerous then raises HttpRequestValidationException when it is first
            ' read.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1496792121
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
