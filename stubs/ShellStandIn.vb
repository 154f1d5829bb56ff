' STAND-IN for the product's shell, which is not rebuilt: the parent window of the laundry page. It
' holds a menu of .SMenu entries and the jQuery UI dialog #CallingPageDiv whose frame loads the
' chosen entry.
Imports System.Web

Public Class ShellStandIn
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Shell (stand-in)</title>" &
            "<link rel=""shortcut icon"" href=""Img/favicon.ico"" />" &
            "<link rel=""stylesheet"" href=""node_modules/jquery-ui/dist/themes/cupertino/jquery-ui.css"" />" &
            "<style>.SMenu{display:block;margin:4px;cursor:pointer}.SMenuActive{font-weight:bold}</style>" &
            "<script src=""node_modules/jquery/dist/jquery.min.js""></script>" &
            "<script src=""node_modules/jquery-ui/dist/jquery-ui.min.js""></script></head><body>" &
            "<h3>Shell (stand-in)</h3>" &
            "<a class=""SMenu"" data-url=""Laundry/IssueReceipt.aspx?Module=LAUNDRY"">Laundry Issue/Receipt</a>" &
            "<a class=""SMenu"" data-url=""Laundry/IssueReceipt.aspx?From=NS&amp;Module=NURSING"">Laundry Return from Nursing Station</a>" &
            "<div id=""CallingPageDiv""><iframe id=""CallingPageFrame"" style=""width:100%;height:100%;border:0""></iframe></div>" &
            "<script>$(function () {" &
            "$('#CallingPageDiv').dialog({ autoOpen: false, modal: true, width: $(window).width() * 0.95, height: $(window).height() * 0.95," &
            " close: function () { $('#CallingPageFrame').attr('src', 'about:blank'); } });" &
            "$('.SMenu').click(function () { $('#CallingPageDiv').dialog('option', 'title', $(this).text()).dialog('open');" &
            " $('#CallingPageFrame').attr('src', $(this).data('url')); });" &
            "});</script></body></html>")
    End Sub

End Class
