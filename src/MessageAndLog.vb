' Shows messages to the user and appends them, with a timestamp, to monthly text logs under a root
' folder. The root path and the controller, alarm and scheduler log paths are Shared, so the
' constructor that takes a root sets them for every instance. ManageSystemLogfiles later points
' them at another month. CheckAndCreateLogFiles makes the folders and empty files, and
' ModelessDisplayAndLog writes through LogMessage to the log chosen at construction.
' RemoveOldLogFiles prunes files by their creation time, and failures are shown in message boxes
' instead of being thrown.
Option Strict On

Imports System.Windows.Forms
Imports System.IO
Imports System.Security.AccessControl

Public Class MessageAndLog
    ''' <summary>
    ''' This field is assigned only by the constructor that takes a root path, and that value then
    ''' holds for all instances.
    ''' </summary>
    Private Shared str_drameLioRootPath As String
    ''' <summary>
    ''' These are the full paths of the current month's logs. CheckAndCreateLogFiles rebuilds them
    ''' from Today, and ManageSystemLogfiles rebuilds them from its date.
    ''' </summary>
    Private Shared strControllerLogFile As String
    Private Shared strAlarmLogFile As String
    Private Shared strSchedulerLogFile As String

    ''' <summary>
    ''' Holds each new empty file only until it is closed on the next line.
    ''' </summary>
    Private Shared ObjWriter As StreamWriter

    Private blnIsScheduler As Boolean = False
    ''' <summary>
    ''' Becomes True only when this object itself created the controller log file. An existing file
    ''' leaves it False.
    ''' </summary>
    Private blnControllerLogOK As Boolean = False
    Private blnSchedulerLogOK As Boolean = False
    Private strMessageCaption As String

    ''' <summary>
    ''' Sets only the caption and which log to use. The Shared paths stay as an earlier instance
    ''' left them.
    ''' </summary>
    Public Sub New(Optional ByVal blnIsSchdlr As Boolean = False)
        blnIsScheduler = blnIsSchdlr

        If blnIsScheduler Then
            strMessageCaption = "drameLio Scheduler Information"
        Else
            strMessageCaption = "drameLio Controller Information"
        End If
    End Sub

    Public Sub New(ByVal strRootPath As String, Optional ByVal blnIsSchdlr As Boolean = False)
        ' Me.New must be the first statement in the constructor, so the flag and caption are set
        ' before the root is stored and the files are checked.
        Me.New(blnIsSchdlr)
        str_drameLioRootPath = strRootPath
        CheckAndCreateLogFiles()
    End Sub

    ''' <summary>
    ''' MessageBox.Show blocks until the box is closed. The log line is therefore written afterwards
    ''' and carries the time of dismissal.
    ''' </summary>
    Public Sub ModelessDisplayAndLog(ByVal strMessage As String)
        Try
            MessageBox.Show(strMessage, strMessageCaption)
            If blnIsScheduler Then
                LogMessage(strMessage, strSchedulerLogFile)
            Else
                LogMessage(strMessage, strControllerLogFile)
            End If
        Catch exp As Exception
            MessageBox.Show("ModelessDisplayAndLog() Exception: " & exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Append mode creates the file if it is absent. Each entry is one line: the message, then " -
    ''' ", then the local time in the current culture's format.
    ''' </summary>
    Private Sub LogMessage(ByVal strMessage As String, ByVal strLogFileName As String)
        Try
            Using sw As New StreamWriter(strLogFileName, True)
                sw.WriteLine(strMessage & " - " & Now.ToString)
                sw.Close()
            End Using

        Catch exp As Exception
            MessageBox.Show("LogMessage() Exception: " & exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when all three folders and files exist or were made. Any exception returns
    ''' False and skips the later steps. When blnForTomorrow is True, the paths are not rebuilt, so
    ''' the caller must set them first, as ManageSystemLogfiles does.
    ''' </summary>
    Private Function CheckAndCreateLogFiles(Optional ByVal blnForTomorrow As Boolean = False) As Boolean
        Dim blnGetIt As Boolean = False
        Try
            If Not blnForTomorrow Then
                ' The month is not zero-padded, so month 3 gives "-3-" followed by the year. Each
                ' kind of log gets one file per month.
                Dim strDate As String = "-" & CStr(Today.Month) & "-" & Today.Year & ".txt"
                strControllerLogFile = str_drameLioRootPath & "\Log Files\Controller Plus Log\ControllerPlusLog" & strDate
                strAlarmLogFile = str_drameLioRootPath & "\Log Files\Alarm Log\AlarmLog" & strDate
                strSchedulerLogFile = str_drameLioRootPath & "\Log Files\Scheduler Plus Log\SchedulerPlusLog" & strDate
            End If

            ' CreateDirectory also creates a missing Log Files parent. A new folder is empty, so
            ' the file is created without a check.
            If Not Directory.Exists(str_drameLioRootPath & "\Log Files\Controller Plus Log") Then
                Directory.CreateDirectory(str_drameLioRootPath & "\Log Files\Controller Plus Log")
                ObjWriter = File.CreateText(strControllerLogFile)
                ObjWriter.Close()
                blnControllerLogOK = True
            Else
                ' File.CreateText would overwrite an existing file, so it runs only when the file
                ' is missing.
                If Not File.Exists(strControllerLogFile) Then
                    ObjWriter = File.CreateText(strControllerLogFile)
                    ObjWriter.Close()
                    blnControllerLogOK = True
                End If
            End If

            If Not Directory.Exists(str_drameLioRootPath & "\Log Files\Alarm Log") Then
                Directory.CreateDirectory(str_drameLioRootPath & "\Log Files\Alarm Log")
                ObjWriter = File.CreateText(strAlarmLogFile)
                ObjWriter.Close()
            Else
                If Not File.Exists(strAlarmLogFile) Then
                    ObjWriter = File.CreateText(strAlarmLogFile)
                    ObjWriter.Close()
                End If
            End If

            If Not Directory.Exists(str_drameLioRootPath & "\Log Files\Scheduler Plus Log") Then
                Directory.CreateDirectory(str_drameLioRootPath & "\Log Files\Scheduler Plus Log")
                ObjWriter = File.CreateText(strSchedulerLogFile)
                ObjWriter.Close()
                blnSchedulerLogOK = True
            Else
                If Not File.Exists(strSchedulerLogFile) Then
                    ObjWriter = File.CreateText(strSchedulerLogFile)
                    ObjWriter.Close()
                    blnSchedulerLogOK = True
                End If
            End If
            blnGetIt = True
        Catch exp As Exception
            ' The error is logged only when that log's flag is set. Otherwise it is shown in a
            ' box. Either way the result is False.
            If blnIsScheduler Then
                If blnSchedulerLogOK Then
                    LogMessage(exp.Message, strSchedulerLogFile)
                Else
                    MessageBox.Show("CheckAndCreateLogFiles() Exception: " & exp.Message)
                End If
            Else
                If blnControllerLogOK Then
                    LogMessage(exp.Message, strControllerLogFile)
                Else
                    MessageBox.Show("CheckAndCreateLogFiles() Exception: " & exp.Message)
                End If
            End If
            Return False
        End Try
        Return blnGetIt
    End Function

    ''' <summary>
    ''' Points all three shared paths at dtDate's month, makes sure those files exist, and then
    ''' prunes each log folder relative to dtDate. The result of CheckAndCreateLogFiles is not
    ''' checked, so pruning still runs when creation failed. Later messages go to the dtDate month's
    ''' files.
    ''' </summary>
    Public Sub ManageSystemLogfiles(ByVal dtDate As Date)
        Try
            Dim strDate As String = "-" & CStr(dtDate.Month) & "-" & CStr(dtDate.Year) & ".txt"
            strControllerLogFile = str_drameLioRootPath & "\Log Files\Controller Plus Log\ControllerPlusLog" & strDate
            strAlarmLogFile = str_drameLioRootPath & "\Log Files\Alarm Log\AlarmLog" & strDate
            strSchedulerLogFile = str_drameLioRootPath & "\Log Files\Scheduler Plus Log\SchedulerPlusLog" & strDate
            CheckAndCreateLogFiles(True)
            If Directory.Exists(str_drameLioRootPath & "\Log Files\Scheduler Plus Log") Then
                RemoveOldLogFiles("Log Files\Scheduler Plus Log", dtDate)
            End If

            If Directory.Exists(str_drameLioRootPath & "\Log Files\Controller Plus Log") Then
                RemoveOldLogFiles("Log Files\Controller Plus Log", dtDate)
            End If

            If Directory.Exists(str_drameLioRootPath & "\Log Files\Alarm Log") Then
                RemoveOldLogFiles("Log Files\Alarm Log", dtDate)
            End If

        Catch exp As Exception
            MessageBox.Show("ManageSystemLogfiles() Exception: " & exp.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A file's age is judged from its creation time, not from the month in its name. A single
    ''' exception ends the loop, so the remaining files are left for a later call.
    ''' </summary>
    Private Sub RemoveOldLogFiles(ByVal strLogFolder As String, ByVal dtDate As Date)
        Try
            Dim strFiles() As String
            Dim strFile As String
            Dim dtTmpDate As Date

            strFiles = Directory.GetFiles(str_drameLioRootPath & "\" & strLogFolder)
            If strFiles.Length > 0 Then
                For Each strFile In strFiles
                    dtTmpDate = File.GetCreationTime(strFile)
                    If dtTmpDate.Year < dtDate.Year Then
                        ' File created in an earlier year: with dtDate in month 6, a file from
                        ' month 5 of the year before gives 12 - 5 + 6 = 13 and is deleted. A file
                        ' from month 6 gives 12 and is kept. Each further year adds 12.
                        If (12 * (dtDate.Year - dtTmpDate.Year) - dtTmpDate.Month + dtDate.Month) > gcintMaxLogFileDuration Then
                            My.Computer.FileSystem.DeleteFile(strFile)
                        End If
                    Else
                        ' This branch covers the same year or a later creation year, and the
                        ' months are subtracted directly. For example, dtDate month 9 and file
                        ' month 2 give 7. A later year can give a negative difference, in which
                        ' case the file is kept.
                        If (dtDate.Month - dtTmpDate.Month) > gcintMaxLogFileDuration Then
                            My.Computer.FileSystem.DeleteFile(strFile)
                        End If
                    End If
                Next
            End If

        Catch exp As Exception
            MessageBox.Show("RemoveOldLogFiles() Exception: " & exp.Message)
        End Try
    End Sub

End Class
