Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Pelravia.WebLibrary

    Public Class MessageBox

        ''' <summary>
        ''' Shows the message as a browser alert when the page being answered loads.
        ''' </summary>
        Public Shared Sub Show(ByVal message As String)
            Dim page As Page = CType(HttpContext.Current.Handler, Page)
            page.ClientScript.RegisterStartupScript(GetType(MessageBox), message, "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
        End Sub

    End Class

    ''' <summary>
    ''' A signed-in help-desk user.
    ''' </summary>
    Public Class HelpDeskUser
        Public Property UserId As Integer
    End Class

    Public Class SessionHelper

        ''' <summary>
        ''' The help-desk user signed in to this ASP.NET session, or Nothing.
        ''' </summary>
        Public Shared Property User As HelpDeskUser
            Get
                Return CType(HttpContext.Current.Session("User"), HelpDeskUser)
            End Get
            Set(ByVal value As HelpDeskUser)
                HttpContext.Current.Session("User") = value
            End Set
        End Property

    End Class

    Public Class PageHelper

        ''' <summary>
        ''' Empties each text box given and sets each list control given back to selectedIndex.
        ''' </summary>
        Public Shared Sub ResetControls(ByVal selectedIndex As Integer, ByVal ParamArray controls As Control())
            For Each control As Control In controls
                If TypeOf control Is TextBox Then CType(control, TextBox).Text = String.Empty
                If TypeOf control Is ListControl Then CType(control, ListControl).SelectedIndex = selectedIndex
            Next
        End Sub

    End Class

End Namespace
