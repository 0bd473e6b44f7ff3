Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Mono.Data.Sqlite
Imports Xunit

' The library keeps Shared paths and shows modal message boxes: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Helpers

    ''' <summary>
    ''' Runs the action on this thread and closes every message box it shows; gives their number.
    ''' </summary>
    Public Function CloseBoxes(ByVal action As Action) As Integer
        Dim intBoxes As Integer = 0
        Using objTimer As New Timer()
            objTimer.Interval = 20
            AddHandler objTimer.Tick, Sub()
                                          If Application.OpenForms.Count > 0 Then
                                              intBoxes += 1
                                              Application.OpenForms(0).Close()
                                          End If
                                      End Sub
            objTimer.Start()
            action()
        End Using
        Return intBoxes
    End Function

    ''' <summary>
    ''' Makes an object whose constructor may show message boxes, and closes them.
    ''' </summary>
    Public Function MakeClosingBoxes(Of T)(ByVal make As Func(Of T)) As T
        Dim objMade As T = Nothing
        CloseBoxes(Sub() objMade = make())
        Return objMade
    End Function

    ''' <summary>
    ''' A new root folder under the temp folder, with HKLM\SOFTWARE\Elmelia deleted.
    ''' </summary>
    Public Function NewRoot() As String
        Registry.LocalMachine.CreateSubKey("SOFTWARE").DeleteSubKeyTree("Elmelia", False)
        Dim strRoot As String = Path.Combine(Path.GetTempPath(), "welvoNo-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strRoot)
        Return strRoot
    End Function

    ''' <summary>
    ''' Makes root/Database/strFileName from the schema script that ships with the library.
    ''' </summary>
    Public Sub MakeDatabase(ByVal strRoot As String, Optional ByVal strFileName As String = "drameLioPlusDB.accdb")
        Dim strFolder As String = Path.Combine(strRoot, "Database")
        Directory.CreateDirectory(strFolder)
        Dim strScript As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "drameLioPlusDB.sql"))
        Using objConnection As New SqliteConnection("Data Source=" & Path.Combine(strFolder, strFileName))
            objConnection.Open()
            Using objCommand As New SqliteCommand(strScript, objConnection)
                objCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function SchedulerLog(ByVal strRoot As String, ByVal dtMonth As Date) As String
        Return Path.Combine(strRoot, "Log Files", "Scheduler Plus Log", "SchedulerPlusLog-" & dtMonth.Month & "-" & dtMonth.Year & ".txt")
    End Function

End Module
