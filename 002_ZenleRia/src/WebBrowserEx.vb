' Extends the browser control so that, after each navigation, a script redefining window.alert as
' an empty function is appended to the page head, silencing alert dialogs.
Imports mshtml
Public Class WebBrowserEx
    Inherits WebBrowser

    Protected Overrides Sub OnNavigated(ByVal e As WebBrowserNavigatedEventArgs)
        Const script As [String] = "window.alert = function () { }"
        Dim heads As HtmlElementCollection = If(Me.Document Is Nothing, Nothing, Me.Document.GetElementsByTagName("head"))
        ' Pages with no document or head are left as loaded.
        If heads IsNot Nothing AndAlso heads.Count > 0 Then
            Dim head As HtmlElement = heads(0)
            Dim scriptEl As HtmlElement = Me.Document.CreateElement("script")
            Dim scriptDom As IHTMLScriptElement = CType(scriptEl.DomElement, IHTMLScriptElement)

            scriptDom.text = script
            head.AppendChild(scriptEl)
        End If

        MyBase.OnNavigated(e)
    End Sub
End Class
