' Stand-in for Internet Explorer's mshtml interop assembly, which no registry serves here: only the
' types that Form1 names, with the members it calls. Compiled into WebGoat64.
Namespace Global.mshtml

    Public Interface HTMLDocument
        ReadOnly Property parentWindow As HTMLWindow2
    End Interface

    Public Interface HTMLWindow2
        ReadOnly Property [event] As CEventObj
    End Interface

    Public Interface CEventObj
    End Interface

End Namespace
