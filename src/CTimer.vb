' Counts calls to OnTimer in the shared lngSeconds and acts on multiples of that count. Every 5th
' call invokes the registered SecondDel, every 10th raises evtMinute and every 30th raises
' evtHour, each passing the count.
Option Strict On

Imports System.Windows.Forms

Public Class CTimer

    ' Create a user-defined Delegate

    Public Delegate Sub SecondDel(ByVal xintTime As Integer)

    Private evtSecond As SecondDel

    ' Create a user-defined event
    Public Event evtMinute As SecondDel
    Public Delegate Sub evtHourEventHandler(ByVal xHour As Integer)
    Public Event evtHour As evtHourEventHandler

    ''' <summary>
    ''' This field is Shared, so every instance's OnTimer advances the same count.
    ''' </summary>
    Public Shared lngSeconds As Long

    Public Sub Register(ByVal objSecond As SecondDel)
        ' Register replaces the stored delegate rather than adding to it, so only the last one
        ' given is called.
        evtSecond = objSecond
    End Sub

    Public Sub OnTimer()

        lngSeconds = lngSeconds + 1

        If lngSeconds Mod 5 = 0 Then
            If evtSecond IsNot Nothing Then
                evtSecond.Invoke(CInt(lngSeconds))
            End If
        End If


        If lngSeconds Mod 10 = 0 Then
            RaiseEvent evtMinute(CInt(lngSeconds))
        End If

        If lngSeconds Mod 30 = 0 Then
            RaiseEvent evtHour(CInt(lngSeconds))
        End If

    End Sub

End Class
