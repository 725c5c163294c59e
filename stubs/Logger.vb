' Stand-in for the maker's logging library (RenleTro.Logger): loggers registered with AppLogger
' write each message their level lets through, to a file beside the program or the system event log.
Imports System.IO

Namespace RenleTro.Logger

    Public Enum LogLevel
        All = 0
        developer = 1
        Debug = 2
        Info = 3
        [Error] = 4
    End Enum

    Public MustInherit Class LoggerBase
        Public ReadOnly Property Level As LogLevel

        Protected Sub New(level As LogLevel)
            Me.Level = level
        End Sub

        Public MustOverride Sub Write(level As LogLevel, text As String)

        ' Two loggers are the same when they are of one kind at one level, so that a new instance
        ' can name the one that was added.
        Public Overrides Function Equals(obj As Object) As Boolean
            Return obj IsNot Nothing AndAlso obj.GetType() Is Me.GetType() AndAlso CType(obj, LoggerBase).Level = Level
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Me.GetType().GetHashCode() Xor Level.GetHashCode()
        End Function
    End Class

    Public Class FileLogger
        Inherits LoggerBase

        Public Shared ReadOnly Property LogFile As String =
            Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Station.log")

        Public Sub New(level As LogLevel)
            MyBase.New(level)
        End Sub

        Public Overrides Sub Write(level As LogLevel, text As String)
            SyncLock GetType(FileLogger)
                File.AppendAllText(LogFile, String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1} {2}{3}", Date.Now, level, text, Environment.NewLine))
            End SyncLock
        End Sub
    End Class

    Public Class WindowsEventLogLogger
        Inherits LoggerBase

        Private ReadOnly mLog As EventLog

        Public Sub New(level As LogLevel, logName As String, source As String)
            MyBase.New(level)
            mLog = New EventLog(logName) With {.Source = source}
        End Sub

        Public Overrides Sub Write(level As LogLevel, text As String)
            mLog.WriteEntry(text, If(level = LogLevel.Error, EventLogEntryType.Error, EventLogEntryType.Information))
        End Sub
    End Class

    Public NotInheritable Class AppLogger
        Private Shared ReadOnly mLoggers As New List(Of LoggerBase)

        Public Shared Sub Add(logger As LoggerBase)
            SyncLock mLoggers
                If Not mLoggers.Contains(logger) Then mLoggers.Add(logger)
            End SyncLock
        End Sub

        Public Shared Sub Remove(logger As LoggerBase)
            SyncLock mLoggers
                mLoggers.Remove(logger)
            End SyncLock
        End Sub

        ''' <summary>Writes the parts to every logger whose level is at or below the message's.</summary>
        Public Shared Sub LogMsg(level As LogLevel, ParamArray parts() As Object)
            Write(level, parts, False)
        End Sub

        ''' <summary>Writes the parts to every logger, whatever its level.</summary>
        Public Shared Sub LogMsgUncond(level As LogLevel, ParamArray parts() As Object)
            Write(level, parts, True)
        End Sub

        Private Shared Sub Write(level As LogLevel, parts() As Object, always As Boolean)
            Dim text As String = String.Join(" ", parts.Select(Function(p) If(p Is Nothing, "", p.ToString())))
            Dim targets As LoggerBase()
            SyncLock mLoggers
                ' One line a message for each kind of logger, however many of its levels let it through.
                targets = mLoggers.Where(Function(l) always OrElse level >= l.Level).GroupBy(Function(l) l.GetType()).Select(Function(g) g.First()).ToArray()
            End SyncLock
            For Each l In targets
                Try
                    l.Write(level, text)
                Catch ex As Exception
                    ' A logger that cannot write must not stop the station.
                End Try
            Next
        End Sub
    End Class

End Namespace
