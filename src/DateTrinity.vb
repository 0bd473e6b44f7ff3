' Holds a name with a start date and an end date, all private.
Option Strict On

Public Class DateTrinity

    Private Name As String
    Private StartDate As Date
    Private EndDate As Date

End Class
