Imports PartLookUpBox
Imports CustomObjects
Imports log4net

Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface



#Region " DECLARES & DATA"


#End Region
End Class
