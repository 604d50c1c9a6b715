Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Master page class for ~/HelpDesk.master: the html document with a server head, so the
    ''' theme's stylesheet is linked, and a server form holding the CPH_HelpDesk placeholder.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class helpdesk_master
        Inherits MasterPage

        <DebuggerNonUserCode()>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/HelpDesk.master"
            ' A content page may only fill placeholders listed here, by lower-case ID.
            ContentPlaceHolders.Add("cph_helpdesk")
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlCPH_HelpDesk() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            placeHolder.ID = "CPH_HelpDesk"
            ' The content page's template, when it has one for this ID, builds its controls here.
            Dim template As ITemplate = Nothing
            If ContentTemplates IsNot Nothing Then template = CType(ContentTemplates("CPH_HelpDesk"), ITemplate)
            If template IsNot Nothing Then template.InstantiateIn(placeHolder)
            Return placeHolder
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form.ID = "form1"
            CType(form, IParserAccessor).AddParsedSubObject(__BuildControlCPH_HelpDesk())
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As helpdesk_master)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
            Dim head As New HtmlHead("head")
            CType(head, IParserAccessor).AddParsedSubObject(New HtmlTitle())
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub

    End Class

End Namespace
