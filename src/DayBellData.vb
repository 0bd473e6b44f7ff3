''' <summary>
''' Data Structure for Day_Bell related data
''' </summary> 
''' 
Public Class DayBellData

    ''' <summary>
    ''' Stays -1 when no ID is supplied, because both the parameterless constructor and the optional
    ''' intID parameter default to -1.
    ''' </summary>
    Private intBellRecordID As Integer
    Private dtSpecificDayDate As Date
    Private strTemplateDayName As String
    Private strBellSettings As String = ""
    Private blnIsTemplate As Boolean = False
    Private blnTemplateApplied As Boolean = False

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' 
    Public Sub New()
        strTemplateDayName = ""
        intBellRecordID = -1
        dtSpecificDayDate = Nothing
    End Sub

    ''' <summary>
    ''' strDateOrName is read in one of two ways. When blnTemplate is True it is kept as the
    ''' template day name. Otherwise it is parsed with CDate, which throws InvalidCastException if
    ''' the text is not a date in the current culture.
    ''' </summary>
    Public Sub New(strDateOrName As String, strSettings As String, _
                   Optional blnTemplate As Boolean = False, _
                   Optional Applied As Boolean = False, _
                   Optional intID As Integer = -1)

        strBellSettings = strSettings
        blnIsTemplate = blnTemplate
        ' Resets the date so a template record keeps the default Date value (Nothing for a Date is
        ' not null).
        dtSpecificDayDate = Nothing

        If blnIsTemplate Then
            strTemplateDayName = strDateOrName
        Else
            ' On this path strTemplateDayName is never assigned, so BellDayName returns Nothing
            ' here, not the "" that the parameterless constructor gives.
            dtSpecificDayDate = CDate(strDateOrName)
        End If

        intBellRecordID = intID
        blnTemplateApplied = Applied

    End Sub

    ''' <summary>
    ''' Accessors
    ''' </summary>
    Public Property BellDate() As Date
        Get
            Return dtSpecificDayDate
        End Get
        Set(ByVal value As Date)
            dtSpecificDayDate = value
        End Set
    End Property

    Public Property BellDayName() As String
        Get
            Return strTemplateDayName
        End Get
        Set(ByVal value As String)
            strTemplateDayName = value
        End Set
    End Property

    Public Property BellSettings() As String
        Get
            Return strBellSettings
        End Get
        Set(ByVal value As String)
            strBellSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Only the flag changes here. The value is not moved between BellDate and BellDayName, so
    ''' callers must set the matching property themselves.
    ''' </summary>
    Public Property IsTemplateDay() As Boolean
        Get
            Return blnIsTemplate
        End Get
        Set(ByVal value As Boolean)
            blnIsTemplate = value
        End Set
    End Property

    Public Property TemplateApplied() As Boolean
        Get
            Return blnTemplateApplied
        End Get
        Set(ByVal value As Boolean)
            blnTemplateApplied = value
        End Set
    End Property

    Public Property BellRecordID() As Integer
        Get
            Return intBellRecordID
        End Get
        Set(ByVal value As Integer)
            intBellRecordID = value
        End Set
    End Property


End Class
