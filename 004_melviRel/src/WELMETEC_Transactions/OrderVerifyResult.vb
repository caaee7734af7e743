' Carries three flag-and-message pairs (confirmation needed, success, error) that XML
' serialization maps to elements qualified by a fixed namespace, so the field names and that
' namespace must match what the service sends.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WELMETEC_Transactions

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class OrderVerifyResult

        Public bConfirmationNeeded As Boolean

        Public ConfirmationMessage As String

        Public bSuccess As Boolean

        Public SuccessMsg As String

        Public bError As Boolean

        Public ErrorMsg As String
    End Class

End Namespace
