' Stand-in for the mshtml interop types (the Internet Explorer document object model) the studio
' uses. It is a stand-in written for this project, not the library: plain interfaces. The WebBrowser
' control has no engine here, so nothing hands out these objects.
Namespace mshtml

    Public Interface IHTMLDocument2
        ReadOnly Property selection As IHTMLSelectionObject
    End Interface

    Public Interface IHTMLSelectionObject
        Function createRange() As Object
    End Interface

    Public Interface IHTMLTxtRange
        Property text As String
    End Interface

    Public Interface IHTMLScriptElement
        Property text As String
    End Interface

End Namespace
