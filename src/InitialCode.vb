Imports System.Data.OleDb

''' <summary>
''' Create code for multiple modules.
''' </summary>
Public Class InitialCode
    Private Shared str_drameLioRootPath As String
    Private Shared str_drameLioDB_FolderPath As String
    Private strAccdbPath As String = ""
    Private strMdbPath As String = ""
    ''' <summary>
    ''' Shared and rebuilt by each CheckDatabase call, so the instance that checked most recently
    ''' decides which file every instance reads and writes.
    ''' </summary>
    Private Shared str_drameLioDB_ConnectionStringForRetrieving As String
    ''' <summary>
    ''' Shared, so every new instance replaces the logger used by all instances.
    ''' </summary>
    Private Shared objMessageAndLog As MessageAndLog


#Region "Member variables for Initial Code from DB."
    Private strICode As String = ""
    Private strBCode As String = ""
    Private strECode As String = ""
    Private strL1Code As String = ""
    Private strL2Code As String = ""
    Public ReadOnly Property DbActivationKey() As String
        Get
            Return strICode
        End Get
    End Property
    Public ReadOnly Property TrialOrLeaseStartDateCode() As String
        Get
            Return strBCode
        End Get
    End Property
    Public ReadOnly Property TrialOrLeasePeriodcode() As String
        Get
            Return strECode
        End Get
    End Property
    Public ReadOnly Property LicenseCode() As String
        Get
            Return strL1Code
        End Get
    End Property
    Public ReadOnly Property LicenseStatement() As String
        Get
            Return strL2Code
        End Get
    End Property
    ''' <summary>
    ''' Nothing gives Date.MinValue, which stays until a non-null Update_Date is read.
    ''' </summary>
    Private dtUpdateDate As Date = Nothing
    Public ReadOnly Property UpdateDate() As Date
        Get
            Return dtUpdateDate
        End Get
    End Property
#End Region ''Member variables for Initial Code from DB.

    Private blnIsScheduler As Boolean = False

#Region "Constructor"
    ''' <summary>
    ''' Sets up only the logger. The paths stay empty and the record is not read here.
    ''' </summary>
    Public Sub New(Optional ByVal blnIsSchdlr As Boolean = False)
        blnIsScheduler = blnIsSchdlr
        objMessageAndLog = New MessageAndLog("C:\drameLio Development Resources", blnIsSchdlr)
    End Sub

    Public Sub New(ByVal strRootPath As String, Optional ByVal blnIsSchdlr As Boolean = False)
        objMessageAndLog = New MessageAndLog(strRootPath, blnIsSchdlr)
        str_drameLioRootPath = strRootPath
        str_drameLioDB_FolderPath = str_drameLioRootPath & "\Database"
        strAccdbPath = str_drameLioDB_FolderPath & "\drameLioPlusDB.accdb"
        strMdbPath = str_drameLioDB_FolderPath & "\drameLioPlusDB.mdb"
        ' Cleared here because RetrieveInitialCode runs CheckDatabase first, which sets it again
        ' when a database file is found.
        str_drameLioDB_ConnectionStringForRetrieving = ""
        ' A failed read is only displayed and logged. The instance is still created, with empty
        ' codes and UpdateDate left at Date.MinValue.
        If RetrieveInitialCode() Then
        Else
            objMessageAndLog.ModelessDisplayAndLog("* InitialCode - Error with retrieving database.")
        End If
    End Sub
#End Region

#Region "Write to DB."
    ''' <summary>
    ''' Insert or update the DB record with the input nick name and local computer's current date.<br></br>
    ''' The value of the key = ID in the DB has to be "1" all the time, since the system only maintains a unique record for each local computer.
    ''' </summary>
    ''' <param name="strInputNicName">The nick name to save.</param>
    ''' <returns>True if the record was saved and retrieved again.</returns>
    Public Function SaveNicNameAsKeyInDB(ByVal strInputNicName As String) As Boolean
        Dim blnSuccessReturn As Boolean = False ''Initialization.

        ' If CheckDatabase has never succeeded, this string is empty. Open then throws, and the
        ' catch below returns False.
        Dim dbConnection = New OleDbConnection(str_drameLioDB_ConnectionStringForRetrieving)
        Dim command As New Data.OleDb.OleDbCommand()
        command.Connection = dbConnection
        command.CommandText = "EXECUTE spUpdateICode"

        ''Data type CHAR has fixed length. VARCHAR has dynamic length. VARCHAR stores dynamic length for the value but has a maximum length limit. 
        ''Max length of CHAR is 8000. Max length of VARCHAR is 16000.
        Dim inIDParam As New System.Data.OleDb.OleDbParameter()
        ' The OLE DB provider matches parameters by the order they are added, not by name. The
        ' order here must match the stored query's parameter list.
        inIDParam.ParameterName = "inID"
        inIDParam.OleDbType = OleDb.OleDbType.Integer
        inIDParam.Size = 20
        ' Always 1, because each computer keeps exactly one record.
        inIDParam.Value = 1
        command.Parameters.Add(inIDParam)

        Dim inICodeParam As New System.Data.OleDb.OleDbParameter()
        inICodeParam.ParameterName = "inI_Code"
        inICodeParam.OleDbType = OleDb.OleDbType.VarChar
        inICodeParam.Size = 200
        inICodeParam.Value = strInputNicName
        command.Parameters.Add(inICodeParam)

        Dim inUpdateDateParam As New System.Data.OleDb.OleDbParameter()
        inUpdateDateParam.ParameterName = "inUpdateDate"
        inUpdateDateParam.OleDbType = OleDb.OleDbType.Date
        inUpdateDateParam.Size = 20
        ' Today has no time part, so the stored date is at midnight.
        inUpdateDateParam.Value = Today
        command.Parameters.Add(inUpdateDateParam)

        Try
            dbConnection.Open()
            command.ExecuteNonQuery()
            dbConnection.Close()
            blnSuccessReturn = True

            ' The record is read back so the properties show the saved values. If that read fails,
            ' False is returned even though the write already went through.
            If RetrieveInitialCode() Then
                blnSuccessReturn = True
            Else
                blnSuccessReturn = False
            End If
        Catch exceptionErrorObj As Exception
            objMessageAndLog.ModelessDisplayAndLog("Exception Code 13: " & exceptionErrorObj.Message)
            Return False
        End Try

        Return blnSuccessReturn
    End Function

    ''Insert ONE record in DB if the record does not exist.
    ''The record contains a key and a value.
    ''If the ONE record already exists, replace the value only. The key remains.
    Public Function SaveStartDateInDB(ByVal strDateCode As String) As Boolean
        Dim blnSuccessReturn As Boolean = False ''Initialization.

        Dim dbConnection = New OleDbConnection(str_drameLioDB_ConnectionStringForRetrieving)
        Dim command As New Data.OleDb.OleDbCommand()
        command.Connection = dbConnection
        ' Same single record as SaveNicNameAsKeyInDB. Only B_Code and the update date are passed,
        ' so other columns are left to the stored query.
        command.CommandText = "EXECUTE spUpdateBCode"

        Dim inIDParam As New System.Data.OleDb.OleDbParameter()
        inIDParam.ParameterName = "inID"
        inIDParam.OleDbType = OleDb.OleDbType.Integer
        inIDParam.Size = 20
        inIDParam.Value = 1
        command.Parameters.Add(inIDParam)

        Dim inBCodeParam As New System.Data.OleDb.OleDbParameter()
        inBCodeParam.ParameterName = "inB_Code"
        inBCodeParam.OleDbType = OleDb.OleDbType.VarChar
        inBCodeParam.Size = 200
        inBCodeParam.Value = strDateCode
        command.Parameters.Add(inBCodeParam)

        Dim inUpdateDateParam As New System.Data.OleDb.OleDbParameter()
        inUpdateDateParam.ParameterName = "inUpdateDate"
        inUpdateDateParam.OleDbType = OleDb.OleDbType.Date
        inUpdateDateParam.Size = 20
        inUpdateDateParam.Value = Today
        command.Parameters.Add(inUpdateDateParam)

        Try
            dbConnection.Open()
            command.ExecuteNonQuery()
            dbConnection.Close()
            blnSuccessReturn = True

            ' The record is read back so TrialOrLeaseStartDateCode shows the new value. A failed
            ' read returns False even though the write already went through.
            If RetrieveInitialCode() Then
                blnSuccessReturn = True
            Else
                blnSuccessReturn = False
            End If
        Catch exceptionErrorObj As Exception
            objMessageAndLog.ModelessDisplayAndLog("Exception Code 10: " & exceptionErrorObj.Message)
            Return False
        End Try

        Return blnSuccessReturn
    End Function
#End Region ''Write to DB.

    ''' <summary>
    ''' Check if the database file is under the right folder:
    ''' </summary>
    Public Function CheckDatabase() As Boolean
        Dim blnSuccessReturn As Boolean = False ''Initialization.

        Try
            ' A missing folder is reported separately from a missing file, so the log shows which
            ' one is absent.
            If Not System.IO.Directory.Exists(str_drameLioDB_FolderPath) Then
                objMessageAndLog.ModelessDisplayAndLog("CheckDatabase() Error: Database folder " & str_drameLioDB_FolderPath & " was not found.")
                blnSuccessReturn = False
            Else
                ' When both files exist, the accdb file wins and the mdb file is ignored.
                If System.IO.File.Exists(strAccdbPath) Then ''accdb: Microsoft Office Access Database
                    str_drameLioDB_ConnectionStringForRetrieving = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" &
                        strAccdbPath & ";" & "Persist Security Info=False"

                    blnSuccessReturn = True

                ElseIf System.IO.File.Exists(strMdbPath) Then ''mdb: MS Jet Database Engine - you must use this provider for the .mdb file
                    ' The Jet provider opens only the older mdb format. The accdb file needs the
                    ' ACE provider above.
                    str_drameLioDB_ConnectionStringForRetrieving = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strMdbPath & ";"

                    blnSuccessReturn = True
                Else
                    objMessageAndLog.ModelessDisplayAndLog("CheckDatabase() Error: drameLio Database was not found in " & str_drameLioDB_FolderPath & " folder.")
                    blnSuccessReturn = False
                End If
            End If
        Catch exceptionErrorObj As Exception
            objMessageAndLog.ModelessDisplayAndLog("Exception Code 11: " & exceptionErrorObj.Message)
            Return False
        End Try

        Return blnSuccessReturn
    End Function

    ''' <summary>
    ''' Retrieve code from DB.
    ''' </summary>
    ''' <returns>True if a record was read.</returns>
    ''' <remarks>
    ''' ''ExecuteReader is necessary here because it returns multiple rows from DB.
    ''' </remarks>
    Public Function RetrieveInitialCode() As Boolean
        '' Initialization
        Dim blnSuccessReturn As Boolean = False

        ' The provider is chosen again on every read, so the accdb or mdb file that exists now is
        ' the one used.
        If Not CheckDatabase() Then ''This calls DB provider configuration in it.
            objMessageAndLog.ModelessDisplayAndLog("RetrieveInitialCode() Error: CheckDatabase() failed.")
            Return False
        End If

        Dim dbConnection = New OleDbConnection(str_drameLioDB_ConnectionStringForRetrieving)
        Dim command As New Data.OleDb.OleDbCommand()
        command.Connection = dbConnection
        command.CommandText = "EXECUTE spGetInitialCode"
        Dim reader As OleDb.OleDbDataReader

        Dim inIDParam As New System.Data.OleDb.OleDbParameter()
        inIDParam.ParameterName = "inID"
        inIDParam.OleDbType = OleDb.OleDbType.Integer
        inIDParam.Size = 20
        inIDParam.Value = 1
        command.Parameters.Add(inIDParam)

        Try
            dbConnection.Open()
            reader = command.ExecuteReader
            ' Only the first row is read, because the table holds a single record with ID 1.
            If reader.HasRows And reader.FieldCount > 0 Then
                reader.Read()
                ' A null column keeps the value from an earlier read instead of clearing it, so a
                ' property can hold an older value.
                If Not IsDBNull(reader("I_Code")) Then
                    strICode = Convert.ToString(reader("I_Code"))
                End If
                If Not IsDBNull(reader("B_Code")) Then
                    strBCode = Convert.ToString(reader("B_Code"))
                End If
                If Not IsDBNull(reader("E_Code")) Then
                    strECode = Convert.ToString(reader("E_Code"))
                End If
                If Not IsDBNull(reader("L1_Code")) Then
                    strL1Code = Convert.ToString(reader("L1_Code"))
                End If
                If Not IsDBNull(reader("L2_Code")) Then
                    strL2Code = Convert.ToString(reader("L2_Code"))
                End If
                If Not IsDBNull(reader("Update_Date")) Then
                    dtUpdateDate = Convert.ToDateTime(reader("Update_Date"))
                End If
                blnSuccessReturn = True
            Else
                blnSuccessReturn = False
            End If
            reader.Close()
            dbConnection.Close()
        Catch exceptionErrorObj As Exception
            objMessageAndLog.ModelessDisplayAndLog("Exception Code 12: " & exceptionErrorObj.Message)
            Return False
        End Try

        Return blnSuccessReturn
    End Function
End Class 'InitialCode
