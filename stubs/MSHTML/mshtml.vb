' Stand-in for the MSHTML interop (Internet Explorer's HTML document object model, namespace mshtml): there is no
' COM and no Internet Explorer here, so nothing implements these interfaces. Casting a WinForms WebBrowser's
' Document.DomDocument to them fails (Mono's browser has another DOM), and the callers' own Catch paths run.
Namespace mshtml

    Public Interface IHTMLDocument2
        ReadOnly Property selection As IHTMLSelectionObject
        Property designMode As String
    End Interface

    Public Interface IHTMLSelectionObject
        Function createRange() As Object
    End Interface

    Public Interface IHTMLTxtRange
        Property text As String
    End Interface

End Namespace
