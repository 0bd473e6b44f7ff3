' Declares, in the relay namespace, a base class that holds a total bell count fixed at
' construction.
Namespace relay


    Public Class BellSequenceBase

        ''' <summary>
        ''' Set only by the one-argument constructor and exposed read-only, so it stays 0 when the
        ''' parameterless constructor is used.
        ''' </summary>
        Private intTotalBellCount As Integer


#Region "Constructors"

        ' Default constructor
        Public Sub New()

        End Sub

        Public Sub New(intBellCount As Integer)
            intTotalBellCount = intBellCount
        End Sub

#End Region

#Region "Accessors"

        Public ReadOnly Property TotalBellCount() As Integer
            Get
                Return intTotalBellCount
            End Get
        End Property

#End Region

    End Class


End Namespace
