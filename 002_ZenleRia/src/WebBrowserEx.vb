Imports mshtml
Public Class WebBrowserEx
    Inherits WebBrowser

    Protected Overrides Sub OnNavigated(ByVal e As WebBrowserNavigatedEventArgs)
        ' Only alert is overridden here.
        Const script As [String] = "window.alert = function () { }"
        Dim head As HtmlElement = Me.Document.GetElementsByTagName("head")(0)
        Dim scriptEl As HtmlElement = Me.Document.CreateElement("script")
        Dim scriptDom As IHTMLScriptElement = CType(scriptEl.DomElement, IHTMLScriptElement)

        scriptDom.text = script
        head.AppendChild(scriptEl)

        ' Base call comes last, so Navigated handlers already see alert replaced.
        MyBase.OnNavigated(e)
    End Sub
End Class
