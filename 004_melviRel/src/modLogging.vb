' Provides the application-wide Log, which starts as a silent ILog so that calls made before or
' without configuration do nothing instead of failing on a null reference. SetupLog switches Log
' to the log4net logger named "Log" once it finds a log4net.config file, so it has to run before
' any log output is expected. Until then every level check reads False. LogNothing, LoggerNothing
' and RepositoryNothing implement the log4net logging, logger and repository interfaces with empty
' bodies, fixed names and blank defaults.
Imports System.IO
Imports System.Security.Permissions
Imports System.Net.NetworkInformation
Imports System.Reflection
Imports log4net


Public Module modLogging

    ''' <summary>
    ''' Shared by every caller through the module and reassigned by each SetupLog call that finds a
    ''' config file; otherwise it stays the LogNothing instance, so code may call it at any time
    ''' without a null check.
    ''' </summary>
    Public Log As ILog = New LogNothing

    ''' <summary>
    ''' Looks for log4net.config first as a path relative to the current working directory, then in
    ''' the storage directory, and configures from only the first one found, so the
    ''' working-directory copy wins when both exist.
    ''' </summary>
    Friend Sub SetupLog()
        Try
            ' When neither file exists, no branch runs and Log is left as it was.
            If File.Exists("log4net.config") Then
                ' Configure runs before the logger is fetched, so if it throws, the assignment
                ' below is skipped and Log keeps its previous value.
                log4net.Config.XmlConfigurator.Configure(New FileInfo("log4net.config"))
                Log = LogManager.GetLogger("Log")
            ElseIf File.Exists(Common.GetStorageDirectory() & "log4net.config") Then
                log4net.Config.XmlConfigurator.Configure(New FileInfo(Common.GetStorageDirectory() & "log4net.config"))
                Log = LogManager.GetLogger("Log")
            End If
        Catch ex As Exception
            ' Any failure, including a malformed config file, is shown in a message box rather
            ' than rethrown, so startup carries on with whatever Log held before.
            MsgBox("Invalid Logging Settings" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Null-object ILog assigned to Log at startup: every write method has an empty body and every
    ''' Is*Enabled property returns False, so guarded and unguarded logging calls alike produce no
    ''' output.
    ''' </summary>
    Private Class LogNothing
        Implements ILog

        Public ReadOnly Property Logger() As log4net.Core.ILogger Implements log4net.ILog.Logger
            Get
                ' Returns Nothing rather than a LoggerNothing, so code that reaches through
                ' Log.Logger before SetupLog succeeds gets a null ILogger.
                Dim value As log4net.Core.ILogger = Nothing
                Return value
            End Get
        End Property

        Public Sub Debug(ByVal message As Object) Implements log4net.ILog.Debug

        End Sub

        Public Sub Debug(ByVal message As Object, ByVal exception As System.Exception) Implements log4net.ILog.Debug

        End Sub

        Public Sub DebugFormat(ByVal format As String, ByVal arg0 As Object) Implements log4net.ILog.DebugFormat

        End Sub

        Public Sub DebugFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object) Implements log4net.ILog.DebugFormat

        End Sub

        Public Sub DebugFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) Implements log4net.ILog.DebugFormat

        End Sub

        ''' <summary>
        ''' Implements binds each method to the ILog overload with the matching signature, so
        ''' suffixes such as 3 and 4 in these names are invisible to callers going through ILog;
        ''' only the parameter lists have to match.
        ''' </summary>
        Public Sub DebugFormat3(ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.DebugFormat

        End Sub

        Public Sub DebugFormat4(ByVal provider As System.IFormatProvider, ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.DebugFormat

        End Sub

        Public Sub [Error](ByVal message As Object) Implements log4net.ILog.Error

        End Sub

        Public Sub [Error](ByVal message As Object, ByVal exception As System.Exception) Implements log4net.ILog.Error

        End Sub

        Public Sub ErrorFormat(ByVal format As String, ByVal arg0 As Object) Implements log4net.ILog.ErrorFormat

        End Sub

        Public Sub ErrorFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object) Implements log4net.ILog.ErrorFormat

        End Sub

        Public Sub ErrorFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) Implements log4net.ILog.ErrorFormat

        End Sub

        Public Sub ErrorFormat3(ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.ErrorFormat

        End Sub

        Public Sub ErrorFormat4(ByVal provider As System.IFormatProvider, ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.ErrorFormat

        End Sub

        Public Sub Fatal(ByVal message As Object) Implements log4net.ILog.Fatal

        End Sub

        Public Sub Fatal(ByVal message As Object, ByVal exception As System.Exception) Implements log4net.ILog.Fatal

        End Sub

        Public Sub FatalFormat(ByVal format As String, ByVal arg0 As Object) Implements log4net.ILog.FatalFormat

        End Sub

        Public Sub FatalFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object) Implements log4net.ILog.FatalFormat

        End Sub

        Public Sub FatalFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) Implements log4net.ILog.FatalFormat

        End Sub

        Public Sub FatalFormat3(ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.FatalFormat

        End Sub

        Public Sub FatalFormat4(ByVal provider As System.IFormatProvider, ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.FatalFormat

        End Sub

        Public Sub Info(ByVal message As Object) Implements log4net.ILog.Info

        End Sub

        Public Sub Info(ByVal message As Object, ByVal exception As System.Exception) Implements log4net.ILog.Info

        End Sub

        Public Sub InfoFormat(ByVal format As String, ByVal arg0 As Object) Implements log4net.ILog.InfoFormat

        End Sub

        Public Sub InfoFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object) Implements log4net.ILog.InfoFormat

        End Sub

        Public Sub InfoFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) Implements log4net.ILog.InfoFormat

        End Sub

        Public Sub InfoFormat3(ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.InfoFormat

        End Sub

        Public Sub InfoFormat4(ByVal provider As System.IFormatProvider, ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.InfoFormat

        End Sub

        ''' <summary>
        ''' Returning False lets callers that test these flags before building an expensive message
        ''' skip building it.
        ''' </summary>
        Public ReadOnly Property IsDebugEnabled() As Boolean Implements log4net.ILog.IsDebugEnabled
            Get
                Dim value As Boolean = False
                Return value
            End Get
        End Property

        Public ReadOnly Property IsErrorEnabled() As Boolean Implements log4net.ILog.IsErrorEnabled
            Get
                Dim value As Boolean = False
                Return value
            End Get
        End Property

        Public ReadOnly Property IsFatalEnabled() As Boolean Implements log4net.ILog.IsFatalEnabled
            Get
                Dim value As Boolean = False
                Return value
            End Get
        End Property

        Public ReadOnly Property IsInfoEnabled() As Boolean Implements log4net.ILog.IsInfoEnabled
            Get
                Dim value As Boolean = False
                Return value
            End Get
        End Property

        Public ReadOnly Property IsWarnEnabled() As Boolean Implements log4net.ILog.IsWarnEnabled
            Get
                Dim value As Boolean = False
                Return value
            End Get
        End Property

        Public Sub Warn(ByVal message As Object) Implements log4net.ILog.Warn

        End Sub

        Public Sub Warn(ByVal message As Object, ByVal exception As System.Exception) Implements log4net.ILog.Warn

        End Sub

        Public Sub WarnFormat(ByVal format As String, ByVal arg0 As Object) Implements log4net.ILog.WarnFormat

        End Sub

        Public Sub WarnFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object) Implements log4net.ILog.WarnFormat

        End Sub

        Public Sub WarnFormat(ByVal format As String, ByVal arg0 As Object, ByVal arg1 As Object, ByVal arg2 As Object) Implements log4net.ILog.WarnFormat

        End Sub

        Public Sub WarnFormat3(ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.WarnFormat

        End Sub

        Public Sub WarnFormat4(ByVal provider As System.IFormatProvider, ByVal format As String, ByVal ParamArray args() As Object) Implements log4net.ILog.WarnFormat

        End Sub
    End Class

    ''' <summary>
    ''' Null-object log4net ILogger: it reports every level as disabled and discards every event
    ''' passed to either Log overload.
    ''' </summary>
    Private Class LoggerNothing
        Implements log4net.Core.ILogger

        ''' <summary>
        ''' False for every level passed in, so callers that check before calling Log never build
        ''' the event.
        ''' </summary>
        Public Function IsEnabledFor(ByVal level As log4net.Core.Level) As Boolean Implements log4net.Core.ILogger.IsEnabledFor
            Dim value As Boolean = False
            Return value
        End Function

        Public Sub Log(ByVal logEvent As log4net.Core.LoggingEvent) Implements log4net.Core.ILogger.Log

        End Sub

        Public Sub Log(ByVal callerStackBoundaryDeclaringType As System.Type, ByVal level As log4net.Core.Level, ByVal message As Object, ByVal exception As System.Exception) Implements log4net.Core.ILogger.Log

        End Sub

        Public ReadOnly Property Name() As String Implements log4net.Core.ILogger.Name
            Get
                ' A constant, so every instance reports the same name.
                Dim value As String = "LoggerNothing"
                Return value
            End Get
        End Property

        Public ReadOnly Property Repository() As log4net.Repository.ILoggerRepository Implements log4net.Core.ILogger.Repository
            Get
                ' A new RepositoryNothing is built on every read, so two reads never return the
                ' same object and nothing set through one is seen through the next.
                Dim value As log4net.Repository.ILoggerRepository = New RepositoryNothing
                Return value
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Null-object log4net repository: it reports itself unconfigured with threshold Off, finds no
    ''' loggers or appenders, and ignores writes to its settable properties.
    ''' </summary>
    Private Class RepositoryNothing
        Implements log4net.Repository.ILoggerRepository

        ''' <summary>
        ''' Handlers can be attached to these events, but this class contains no RaiseEvent for
        ''' them.
        ''' </summary>
        Public Event ConfigurationChanged As log4net.Repository.LoggerRepositoryConfigurationChangedEventHandler Implements log4net.Repository.ILoggerRepository.ConfigurationChanged

        Public Event ConfigurationReset As log4net.Repository.LoggerRepositoryConfigurationResetEventHandler Implements log4net.Repository.ILoggerRepository.ConfigurationReset

        ''' <summary>
        ''' The setter discards its value, so Configured reads False even after being set to True.
        ''' </summary>
        Public Property Configured() As Boolean Implements log4net.Repository.ILoggerRepository.Configured
            Get
                Dim value As Boolean = False
                Return value
            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Unlike the other properties this is an auto-property, so a value assigned here is kept
        ''' and read back; it starts as Nothing.
        ''' </summary>
        Public Property ConfigurationMessages() As ICollection Implements log4net.Repository.ILoggerRepository.ConfigurationMessages

        ''' <summary>
        ''' Exists here and GetLogger below both return Nothing for every name rather than a
        ''' LoggerNothing, so a caller asking this repository for a logger must handle null.
        ''' </summary>
        Public Function Exists(ByVal name As String) As log4net.Core.ILogger Implements log4net.Repository.ILoggerRepository.Exists
            Dim value As log4net.Core.ILogger = Nothing
            Return value
        End Function

        Public Function GetAppenders() As log4net.Appender.IAppender() Implements log4net.Repository.ILoggerRepository.GetAppenders
            ' Empty arrays rather than Nothing, here and in GetCurrentLoggers, so a caller can
            ' loop over the result without a null check.
            Dim value() As log4net.Appender.IAppender = New log4net.Appender.IAppender() {}
            Return value
        End Function

        Public Function GetCurrentLoggers() As log4net.Core.ILogger() Implements log4net.Repository.ILoggerRepository.GetCurrentLoggers
            Dim value() As log4net.Core.ILogger = New log4net.Core.ILogger() {}
            Return value
        End Function

        Public Function GetLogger(ByVal name As String) As log4net.Core.ILogger Implements log4net.Repository.ILoggerRepository.GetLogger
            Dim value As log4net.Core.ILogger = Nothing
            Return value
        End Function

        ''' <summary>
        ''' This and the other map and dictionary properties below build a fresh object on each
        ''' read, so anything registered on one is gone by the next read.
        ''' </summary>
        Public ReadOnly Property LevelMap() As log4net.Core.LevelMap Implements log4net.Repository.ILoggerRepository.LevelMap
            Get
                Dim value As log4net.Core.LevelMap = New log4net.Core.LevelMap()
                Return value
            End Get
        End Property

        Public Sub Log(ByVal logEvent As log4net.Core.LoggingEvent) Implements log4net.Repository.ILoggerRepository.Log

        End Sub

        ''' <summary>
        ''' The setter discards its value, so Name always reads RepositoryNothing.
        ''' </summary>
        Public Property Name() As String Implements log4net.Repository.ILoggerRepository.Name
            Get
                Dim value As String = "RepositoryNothing"
                Return value
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        Public ReadOnly Property PluginMap() As log4net.Plugin.PluginMap Implements log4net.Repository.ILoggerRepository.PluginMap
            Get
                ' The plugin map is constructed with this repository as its owner.
                Dim value As log4net.Plugin.PluginMap = New log4net.Plugin.PluginMap(Me)
                Return value
            End Get
        End Property

        Public ReadOnly Property Properties() As log4net.Util.PropertiesDictionary Implements log4net.Repository.ILoggerRepository.Properties
            Get
                Dim value As log4net.Util.PropertiesDictionary = New log4net.Util.PropertiesDictionary(Nothing)
                Return value
            End Get
        End Property

        Public ReadOnly Property RendererMap() As log4net.ObjectRenderer.RendererMap Implements log4net.Repository.ILoggerRepository.RendererMap
            Get
                Dim value As log4net.ObjectRenderer.RendererMap = New log4net.ObjectRenderer.RendererMap()
                Return value
            End Get
        End Property

        ''' <summary>
        ''' Both lifecycle calls are no-ops, and ShutdownEvent below has no RaiseEvent in this class
        ''' either.
        ''' </summary>
        Public Sub ResetConfiguration() Implements log4net.Repository.ILoggerRepository.ResetConfiguration

        End Sub

        Public Sub Shutdown() Implements log4net.Repository.ILoggerRepository.Shutdown

        End Sub

        Public Event ShutdownEvent As log4net.Repository.LoggerRepositoryShutdownEventHandler Implements log4net.Repository.ILoggerRepository.ShutdownEvent

        Public Property Threshold() As log4net.Core.Level Implements log4net.Repository.ILoggerRepository.Threshold
            Get
                ' Level.Off sits above every ordinary log4net level, so a threshold check lets no
                ' normal event through; the setter ignores any attempt to change it.
                Dim value As log4net.Core.Level = log4net.Core.Level.Off
                Return value
            End Get
            Set(ByVal Value As log4net.Core.Level)

            End Set
        End Property
    End Class
End Module
