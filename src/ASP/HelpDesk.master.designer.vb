Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class helpdesk_master
    Inherits Global.HelpDesk

    Public Sub New()
        Me.AppRelativeVirtualPath = "~/HelpDesk.master"
        ContentPlaceHolders.Add("cph_helpdesk")
    End Sub

    Private Function BuildHead() As HtmlHead
        Dim title As New HtmlTitle()
        Dim parser As IParserAccessor = title
        parser.AddParsedSubObject(New LiteralControl("Help Desk"))
        Dim head As New HtmlHead("head")
        parser = head
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(title)
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf & "    <script type=""text/javascript"">" &
            vbCrLf & "        // Lets digits and one decimal point into an amount box" &
            vbCrLf & "        function MaskMoney(event) {" &
            vbCrLf & "            var key = event.which || event.keyCode;" &
            vbCrLf & "            var box = event.target || event.srcElement;" &
            vbCrLf & "            if (key < 32 || (key >= 48 && key <= 57)) return true;" &
            vbCrLf & "            return key == 46 && box.value.indexOf(""."") == -1;" &
            vbCrLf & "        }" &
            vbCrLf & "    </script>" &
            vbCrLf))
        Return head
    End Function

    Private Function BuildMessageBoard() As Label
        Dim label As New Label()
        label.ApplyStyleSheetSkin(Page)
        label.ID = "uxMessageBoard"
        Return label
    End Function

    Private Function BuildMessageBoardDiv() As HtmlGenericControl
        Dim div As New HtmlGenericControl("div")
        div.ID = "uxMessageBoardDiv"
        div.Attributes("class") = "MessageBoard"
        div.Visible = False
        Dim parser As IParserAccessor = div
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        parser.AddParsedSubObject(BuildMessageBoard())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return div
    End Function

    Private Function BuildHelpDeskPlaceHolder() As ContentPlaceHolder
        Dim holder As New ContentPlaceHolder()
        holder.ID = "CPH_HelpDesk"
        If ContentTemplates IsNot Nothing AndAlso ContentTemplates.Contains("CPH_HelpDesk") Then
            CType(ContentTemplates("CPH_HelpDesk"), ITemplate).InstantiateIn(holder)
        End If
        Return holder
    End Function

    Private Function BuildForm() As HtmlForm
        Dim form As New HtmlForm()
        form.ID = "uxHelpDeskForm"
        Dim parser As IParserAccessor = form
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""Header"">Help Desk</div>" & vbCrLf & "        "))
        parser.AddParsedSubObject(BuildMessageBoardDiv())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(BuildHelpDeskPlaceHolder())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        Return form
    End Function

    Private Sub BuildControlTree(target As helpdesk_master)
        Dim parser As IParserAccessor = target
        parser.AddParsedSubObject(New LiteralControl(
            vbCrLf &
            vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" &
            vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" &
            vbCrLf))
        parser.AddParsedSubObject(BuildHead())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        parser.AddParsedSubObject(BuildForm())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        BuildControlTree(Me)
    End Sub
End Class
End Namespace
