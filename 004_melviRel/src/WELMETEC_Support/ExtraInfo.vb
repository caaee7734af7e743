Namespace WELMETEC_Support

    ''' <summary>
    ''' What the device reports about itself with support.LogAndGetExtraInfo. The namespace URI must
    ''' match the service's, because XmlSerializer matches the type on it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support")> _
    Public Class ExtraClientInfo
        Public DeviceUID As String
        Public CurrentVersion As String
    End Class

    ''' <summary>
    ''' The service's answer to LogAndGetExtraInfo: isBeta sends the program to the beta host.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support")> _
    Public Class ExtraServerInfo
        Public isBeta As Boolean
    End Class

End Namespace
