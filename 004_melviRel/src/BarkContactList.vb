' Exposes a single shared Hashtable, Items, common to every caller.
Imports System.Collections

Public Class BarkContactList
    Public Shared Items As New Hashtable

End Class
