Imports melviRel.WELMETEC


''' <summary>
''' Application-wide state shared by every form.
''' </summary>
Module modCommonVariables
    'store the fact that we're using a mutex to lock the application
    Public s_Mutex As System.Threading.Mutex

    Public Settings As DeviceSettings

    Public ping As New cPing   '// cPing object

    Public Class LabelColor
        Public Shared GREEN As Color = Color.Green
        Public Shared RED As Color = Color.Red
        Public Shared BLACK As Color = Color.Black
    End Class

    Public Enum MessageColor
        ''' <summary>
        ''' Starts at 1, so a default value of 0 is not a member.
        ''' </summary>
        Good_GREEN = 1
        Bad_RED = 2
        Info_Black = 3
    End Enum

    ''' <summary>
    ''' Unqualified MsgBox calls in this namespace land here, so every box is titled "topShelf".
    ''' </summary>
    Public Function MsgBox(ByVal Prompt As String) As MsgBoxResult
        MsgBox = Interaction.MsgBox(Prompt, vbOKOnly, "topShelf")
    End Function

    Public Function MsgBox(ByVal Prompt As String, ByVal Butttons As MsgBoxStyle) As MsgBoxResult
        Return Interaction.MsgBox(Prompt, Butttons, "topShelf")
    End Function

    Public dsACTIVE_USER As New DataSet

    ReadOnly Property UserName() As String
        Get
            ' Reads the "username" column, not the "MainUsername" column used by the verify form.
            ' Throws if the active user table has no rows.
            UserName = Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
        End Get
    End Property

    'let's put activeuser permissions into a hashtable for quick access
    Public activeUserPermissionList As Dictionary(Of String, ArrayList)

    ''' <summary>
    ''' Absolute paths on the device, so the files must exist under \Windows.
    ''' </summary>
    Public BAD_SOUND As String = "\Windows\buzz.wav"
    Public GOOD_SOUND As String = "\Windows\Alarm2.wav"
    Public BARK_SOUND As String = "\Windows\bark.wav"

    Public iLastSystemStatusQuery As Integer = 0
    Public iSystemStatusQueryInterval As Integer = 5000  'this needs to be at least 1000

    'to keep track of remaining quantity in UOM awaiting carton assignment
    Public dUOM_Qty As Decimal = -1
    Public sNewChildBinName As String = ""
    Public sShippingPackageDetails As String = ""

    'for use in vehicle verify forms
    Public Persistent_BinMove_FromBinName As String
    Public Persistent_BinMove_ToBinName As String

End Module
