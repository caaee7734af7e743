''' <summary>
''' Lets callers invoke FormEscape on any implementing object without knowing its type.
''' </summary>
Public Interface frmBaseInterface
    Sub FormEscape()
End Interface
