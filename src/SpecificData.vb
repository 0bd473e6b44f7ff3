' Holds a bell date and a settings string for one day, along with a flag showing whether a
' template was applied to it.
Option Strict On

Public Class SpecificData

    ''' <summary>
    ''' The date is kept as text and is not parsed here. It starts empty, like the settings.
    ''' </summary>
    Private strBellDate As String = ""
    Private strBellName As String
    Private strBellSettings As String = ""
    Private intID As Integer
    Private blnIsSpecificDay As Boolean
    Private blnTemplateApplied As Boolean = False

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Applied defaults to False, so callers that pass only the date and settings get a record
    ''' marked as not applied.
    ''' </summary>
    Public Sub New(ByVal strDate As String, ByVal strSettings As String, Optional ByVal Applied As Boolean = False)
        strBellDate = strDate
        strBellSettings = strSettings
        blnTemplateApplied = Applied
    End Sub

    Public Property BellDate() As String
        Get
            Return strBellDate
        End Get

        Set(ByVal Value As String)
            strBellDate = Value
        End Set
    End Property

    Public Property BellSettings() As String
        Get
            Return strBellSettings
        End Get

        Set(ByVal Value As String)
            strBellSettings = Value
        End Set
    End Property

    Public Property TemplateApplied() As Boolean
        Get
            Return blnTemplateApplied
        End Get

        Set(ByVal Value As Boolean)
            blnTemplateApplied = Value
        End Set
    End Property

End Class
