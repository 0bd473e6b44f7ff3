Module MyMdlCheckDbNull

    Public Enum enumObjectType
        StrType = 0
        IntType = 1
        DblType = 2
    End Enum

    ''' <summary>
    ''' Check if object is DBNull
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <param name="ObjectType"></param>
    ''' <returns></returns>
    ''' 
    Public Function CheckDBNull(ByVal obj As Object, _
                Optional ByVal ObjectType As enumObjectType = enumObjectType.StrType) As Object

        ' Values that are not DBNull, including Nothing, are returned unchanged.
        Dim objReturn As Object
        objReturn = obj

        ' For string
        If ObjectType = enumObjectType.StrType And IsDBNull(obj) Then
            objReturn = ""

            ' For integer type
        ElseIf ObjectType = enumObjectType.IntType And IsDBNull(obj) Then
            ' The replacement is boxed as Integer 0 for IntType and as Double 0.0 for DblType.
            objReturn = 0

            ' For double type
        ElseIf ObjectType = enumObjectType.DblType And IsDBNull(obj) Then
            objReturn = 0.0
        End If

        Return objReturn

    End Function
End Module
