Imports System.Security.Cryptography
Imports System.Management

''' <summary>
''' Doubly linked list of Object values with a built-in cursor. The same class serves as the list
''' holder and as each node: the holder uses FirstNode, LastNode, CurrentNode and the counters,
''' while each node instance uses only objData, NextNode, PreviousNode and intIndex.
''' </summary>
Public Class clsLinkedList

    ''' <summary>
    ''' Set only on the holder instance; CurrentNode is the cursor that the Get, Replace and Remove
    ''' methods act on.
    ''' </summary>
    Private FirstNode As clsLinkedList
    Private LastNode As clsLinkedList
    Private CurrentNode As clsLinkedList

    ''' <summary>
    ''' Set only on node instances; the head has PreviousNode Nothing and the tail has NextNode
    ''' Nothing.
    ''' </summary>
    Private NextNode As clsLinkedList
    Private PreviousNode As clsLinkedList

    Private objData As Object = Nothing
    ''' <summary>
    ''' On a node this is its zero-based position in the list, kept contiguous by RemoveCurrentNode.
    ''' On the holder it starts at -1 and becomes 0 on the first insert.
    ''' </summary>
    Private intIndex As Integer = -1

    Private blnNoMore As Boolean
    Private intNodeCount As Integer
    ''' <summary>
    ''' Field initializers run in order, so this starts at -1 (no current node). Afterwards it
    ''' always mirrors CurrentNode.intIndex, and the boundary tests in GetNext, GetPrevious and
    ''' RemoveCurrentNode rely on that.
    ''' </summary>
    Private intPosition As Integer = intIndex
    Private intForwardCount As Integer = 0
    Private intBackwardCount As Integer = 0

    Public Function Count() As Integer
        Return intNodeCount
    End Function

    Public Function Index() As Integer
        Return intPosition
    End Function

    ''' <summary>
    ''' Number of nodes before the cursor. With 5 nodes and the cursor on index 1, this returns 1
    ''' and GetListBackwardCount returns 5 - 1 - 1 = 3.
    ''' </summary>
    Public Function GetListForwardCount() As Integer
        Return intPosition
    End Function

    Public Function GetListBackwardCount() As Integer
        Return intNodeCount - intPosition - 1
    End Function

    ''' <summary>
    ''' Always appends at the tail and moves the cursor onto the new node, so after any insert
    ''' intPosition equals Count() - 1.
    ''' </summary>
    Public Sub InsertNode(ByVal inData As Object)
        CurrentNode = New clsLinkedList
        CurrentNode.objData = inData
        If FirstNode Is Nothing Then
            intIndex = 0
            intPosition = intIndex
            CurrentNode.intIndex = 0
            intNodeCount = 1
            CurrentNode.NextNode = Nothing
            CurrentNode.PreviousNode = Nothing

            FirstNode = CurrentNode
            LastNode = FirstNode
        Else
            ' The new node's index is the old count, e.g. the fourth insert gets index 3 and the
            ' count becomes 4.
            CurrentNode.intIndex = intNodeCount
            intNodeCount += 1

            LastNode.NextNode = CurrentNode
            CurrentNode.PreviousNode = LastNode
            LastNode = CurrentNode
            intPosition = CurrentNode.intIndex
        End If
    End Sub

    ''' <summary>
    ''' Needs a current node; on an empty or cleared list CurrentNode is Nothing and this raises
    ''' NullReferenceException.
    ''' </summary>
    Public Sub ReplaceDataInCurrentNode(ByVal inData As Object)
        CurrentNode.objData = inData
    End Sub

    ''' <summary>
    ''' Unlinks the cursor node and moves the cursor to its successor, or to its predecessor when
    ''' the tail is removed. On an empty list it does nothing.
    ''' </summary>
    Public Sub RemoveCurrentNode()
        If CurrentNode IsNot Nothing Then
            ' True whenever the cursor is not on the tail, which rules out a one-node list; the
            ' ElseIf branch below is therefore reached only when the single node is removed.
            If intPosition < intNodeCount - 1 Then
                If intPosition = 0 Then
                    ' Removing the head: the second node becomes the head and the new cursor.
                    FirstNode = CurrentNode.NextNode
                    FirstNode.PreviousNode = Nothing
                    CurrentNode = FirstNode
                Else

                    CurrentNode.NextNode.PreviousNode = CurrentNode.PreviousNode
                    CurrentNode.PreviousNode.NextNode = CurrentNode.NextNode
                    CurrentNode = CurrentNode.NextNode
                End If

                ' Every node from the new cursor to the tail moves down one index. With 4 nodes
                ' and index 1 removed, the old nodes 2 and 3 become 1 and 2. The loop bound still
                ' uses the old count, because the decrement happens afterwards.
                Dim trav As clsLinkedList = CurrentNode
                For i As Integer = CurrentNode.intIndex To intNodeCount - 1
                    trav.intIndex -= 1
                    If i < intNodeCount - 1 Then
                        trav = trav.NextNode
                    End If
                Next
                intPosition = CurrentNode.intIndex
            ElseIf intPosition = 0 Then
                FirstNode = Nothing
                LastNode = Nothing
                CurrentNode = Nothing
                intPosition = -1
            Else

                ' Removing the tail of a list with two or more nodes: the cursor steps back to the
                ' new tail, and no renumbering is needed.
                LastNode = CurrentNode.PreviousNode
                LastNode.NextNode = Nothing
                CurrentNode = LastNode
                intPosition = CurrentNode.intIndex
            End If
            ' Applied in every non-empty case, after the renumbering loop has used the old count.
            intNodeCount -= 1
        End If
    End Sub

    ''' <summary>
    ''' Moves the cursor to the head and returns its data, or returns gclngNull without moving when
    ''' the list is empty.
    ''' </summary>
    Public Function GetFirst() As Object
        If FirstNode Is Nothing Then
            Return gclngNull
        End If
        CurrentNode = FirstNode
        GetFirst = CurrentNode.objData
        intPosition = CurrentNode.intIndex
    End Function

    Public Function GetNext() As Object
        ' At the tail, or with no cursor, the cursor is parked on LastNode and gclngNull is
        ' returned; intPosition is left unchanged. Callers must tell end-of-list apart from stored
        ' data that equals gclngNull.
        If CurrentNode Is Nothing Or intPosition >= intNodeCount - 1 Then
            CurrentNode = LastNode
            Return gclngNull
        End If

        CurrentNode = CurrentNode.NextNode
        GetNext = CurrentNode.objData
        intPosition = CurrentNode.intIndex
    End Function

    Public Function GetPrevious() As Object
        ' Mirror of GetNext. At the head, or with no cursor, the cursor is parked on FirstNode and
        ' gclngNull is returned.
        If CurrentNode Is Nothing Or intPosition < 1 Then
            CurrentNode = FirstNode
            Return gclngNull
        End If
        CurrentNode = CurrentNode.PreviousNode
        GetPrevious = CurrentNode.objData
        intPosition = CurrentNode.intIndex
    End Function

    Public Function GetCurrent() As Object
        ' Does not move the cursor; like ReplaceDataInCurrentNode it needs a non-empty list.
        intPosition = CurrentNode.intIndex
        Return CurrentNode.objData
    End Function

    ''' <summary>
    ''' Drops every reference held by the holder, so the next InsertNode takes the empty-list branch
    ''' and restarts indexing at 0.
    ''' </summary>
    Public Sub Clear()

        FirstNode = Nothing
        LastNode = Nothing
        CurrentNode = Nothing
        intNodeCount = 0
        intPosition = -1
    End Sub

    Private Sub ShowList()

        Dim trav As clsLinkedList

        trav = FirstNode
        If trav Is Nothing Then Exit Sub

        Do Until trav Is FirstNode
            trav = trav.NextNode

        Loop
        trav = Nothing
    End Sub
End Class

'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
'<<<<<<<<<<<<<<<<<<<<<<<  DayBellInfo  Class  >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
Public Class DayBellInfo

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    '<<<  Data Model of a Given Calendar's Day Bell Data   >>>>>>
    '<<<  Bell Time, Bell Duration and Recurrence Days    >>>>>>
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

    Public Sub New()
        ' Modes start at gcintInitialMode, and dates start at the default Date value, which is
        ' what Nothing gives a Date. SpecialEventApplied and SpecialBellID keep their field
        ' initializer values of False and 0.
        intCurrentMode = gcintInitialMode
        intModeInChange = gcintInitialMode
        dtCurrentDate = Nothing
        dtDateInChange = Nothing
        dtSelectedDate = Nothing
        strCurrentName = ""
        strNameInChange = ""
        blnIsNewTemplateDay = False
        blnIsDeleted = False
        blnIsChanged = False
        blnIsUpdated = False
        blnIsReady = False
        blnIsBackedUp = False
        blnReadOnly = False
        blnIsFull = False
    End Sub

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    'Provides for use of Temporary List for Data and for Backup Data
    Private ltRowList As List(Of DayGridData) = New List(Of DayGridData)
    ''' <summary>
    ''' The working list and the backup list are separate instances. The properties hand out the
    ''' list references themselves, so filling the backup means copying rows in explicitly; editing
    ''' the list obtained from RowList changes this object's data.
    ''' </summary>
    Private ltRowListBackup As List(Of DayGridData) = New List(Of DayGridData)
    'Provides Read/Write properties for the data List and the backup List
    Public Property RowList() As List(Of DayGridData)
        Get
            Return ltRowList
        End Get
        Set(ByVal value As List(Of DayGridData))
            ' Replaces the reference, so any list previously handed out no longer belongs to this
            ' object.
            ltRowList = value
        End Set
    End Property

    Public Property RowListBackup() As List(Of DayGridData)
        Get
            Return ltRowListBackup
        End Get
        Set(ByVal value As List(Of DayGridData))
            ltRowListBackup = value
        End Set
    End Property

    'Provides a List for Backing Up the IndexObjects of All Rows that have been 
    'Deleted for a Given Day. Then Updating the Database When Data Changes are
    'Reconciled and approved for Commit. Any canceled Deletion while in 
    'Preliminary Stage of Running a Day Calander Control Window will then
    'Restore the Deleted Rows back to their Inital State.
    Private ltDeletedRows As List(Of IndexObjectBackup) = New List(Of IndexObjectBackup)

    ''' <summary>
    ''' Entries pair a removed row's index with its data object, so a cancelled deletion can put
    ''' each row back at its former position.
    ''' </summary>
    Public Property DeletedRows() As List(Of IndexObjectBackup)
        Get
            Return ltDeletedRows
        End Get
        Set(ByVal value As List(Of IndexObjectBackup))
            ltDeletedRows = value
        End Set
    End Property

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    '<<<  DayBellData class Control Object  Objects           >>>>>>>
    'Provides initialized DayBellData class control Objects.
    'Providing for multiple instances of each control Object

    'Provides 2 identical Object instances with 2 Read/Write Public Properties
    Private objDayData As DayBellData = New DayBellData
    ''' <summary>
    ''' DayData and BackupDayData start as two distinct DayBellData instances; assigning one
    ''' property to the other shares a single instance rather than copying it.
    ''' </summary>
    Public Property DayData() As DayBellData
        Get
            Return objDayData
        End Get
        Set(ByVal value As DayBellData)
            objDayData = value

        End Set
    End Property

    Private objBackupDayData As DayBellData = New DayBellData
    Public Property BackupDayData() As DayBellData
        Get
            Return objBackupDayData
        End Get
        Set(ByVal value As DayBellData)
            objBackupDayData = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a single grid row kept aside on its own, separate from RowListBackup.
    ''' </summary>
    Private objBackupRow As DayGridData = New DayGridData
    Public Property BackedupRow() As DayGridData
        Get
            Return objBackupRow
        End Get
        Set(ByVal value As DayGridData)
            objBackupRow = value
        End Set
    End Property

    Private objCellInfo As GridCellCoordinate = New GridCellCoordinate
    Public Property CellInfo() As GridCellCoordinate
        Get
            Return objCellInfo
        End Get
        Set(ByVal value As GridCellCoordinate)
            objCellInfo = value
        End Set
    End Property

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    Private blnSpecialEventApplied As Boolean = False
    ''' <summary>
    ''' Zero until a caller assigns a bell ID; it is not reset by ResetBlnIndicators.
    ''' </summary>
    Private intSpecialBellID As Integer = 0
    ''' <summary>
    ''' Each value comes as a pair: the Current one and the one InChange. The class only stores
    ''' them, and callers decide when the InChange value replaces the Current one.
    ''' </summary>
    Private intCurrentMode As Integer
    Private intModeInChange As Integer

    Private dtCurrentDate As Date
    Private dtDateInChange As Date
    Private dtSelectedDate As Date

    Private strCurrentName As String
    Private strNameInChange As String

    ''' <summary>
    ''' The setters of IsDeleted, IsUpdated, IsChanged and IsReady also change other flags, so the
    ''' order of assignments matters; the other flags are plain storage.
    ''' </summary>
    Private blnIsNewTemplateDay As Boolean
    Private blnIsBackedUp As Boolean
    Private blnIsDeleted As Boolean
    Private blnIsChanged As Boolean
    Private blnIsUpdated As Boolean
    Private blnIsReady As Boolean
    Private blnReadOnly As Boolean
    Private blnIsFull As Boolean

    Public Property CurrentMode() As Integer
        Get
            Return intCurrentMode
        End Get
        Set(ByVal value As Integer)
            intCurrentMode = value
        End Set
    End Property

    Public Property ModeInChange() As Integer
        Get
            Return intModeInChange
        End Get
        Set(ByVal value As Integer)
            intModeInChange = value
        End Set
    End Property

    Public Property CurrentDate() As Date
        Get
            Return dtCurrentDate
        End Get
        Set(ByVal value As Date)
            dtCurrentDate = value
        End Set
    End Property

    Public Property DateInChange() As Date
        Get
            Return dtDateInChange
        End Get
        Set(ByVal value As Date)
            dtDateInChange = value
        End Set
    End Property

    Public Property SelectedDate() As Date
        Get
            Return dtSelectedDate
        End Get
        Set(ByVal value As Date)
            dtSelectedDate = value
        End Set
    End Property

    Public Property CurrentName() As String
        Get
            Return strCurrentName
        End Get
        Set(ByVal value As String)
            strCurrentName = value
        End Set
    End Property

    Public Property NameInChange() As String
        Get
            Return strNameInChange
        End Get
        Set(ByVal value As String)
            strNameInChange = value
        End Set
    End Property

    Public Property SpecialEventApplied() As Boolean
        Get
            Return blnSpecialEventApplied
        End Get
        Set(ByVal value As Boolean)
            blnSpecialEventApplied = value
        End Set
    End Property

    Public Property SpecialBellID() As Integer
        Get
            Return intSpecialBellID
        End Get
        Set(ByVal value As Integer)
            intSpecialBellID = value
        End Set
    End Property

    Public Property IsNewTemplateDay() As Boolean
        Get
            Return blnIsNewTemplateDay
        End Get
        Set(ByVal value As Boolean)
            blnIsNewTemplateDay = value
        End Set
    End Property

    Public Property IsBackedUp() As Boolean
        Get
            Return blnIsBackedUp
        End Get
        Set(ByVal value As Boolean)
            blnIsBackedUp = value
        End Set
    End Property

    Public Property IsDeleted() As Boolean
        Get
            Return blnIsDeleted
        End Get
        Set(ByVal value As Boolean)
            blnIsDeleted = value
            ' Marking a day deleted counts as a pending update: the change and ready flags are
            ' cleared, and the updated flag is set.
            If blnIsDeleted Then
                blnIsChanged = False
                blnIsReady = False
                blnIsUpdated = True
            End If
        End Set
    End Property

    Public Property IsUpdated() As Boolean
        Get
            Return blnIsUpdated
        End Get
        Set(ByVal value As Boolean)
            blnIsUpdated = value
            ' Clearing the updated flag returns the day to the unedited state, also clearing the
            ' deleted flag. So IsDeleted = True followed by IsUpdated = False leaves IsDeleted
            ' False.
            If Not blnIsUpdated Then
                blnIsChanged = False
                blnIsBackedUp = False
                blnIsReady = False
                blnIsDeleted = False
            End If
        End Set
    End Property

    Public Property IsChanged() As Boolean
        Get
            Return blnIsChanged
        End Get
        Set(ByVal value As Boolean)
            blnIsChanged = value
            ' Clearing the change flag also withdraws readiness; setting it True leaves IsReady as
            ' it was.
            If Not blnIsChanged Then
                blnIsReady = False
            End If
        End Set
    End Property

    Public Property IsReady() As Boolean
        Get
            Return blnIsReady
        End Get
        Set(ByVal value As Boolean)
            blnIsReady = value
            ' Clearing either IsReady or IsChanged clears the other. The setters write the fields
            ' directly, so they never call one another back.
            If Not blnIsReady Then
                blnIsChanged = False
            End If
        End Set
    End Property

    Public Property IsReadOnly() As Boolean
        Get
            Return blnReadOnly
        End Get
        Set(ByVal value As Boolean)
            blnReadOnly = value
        End Set
    End Property

    Public Property IsFull() As Boolean
        Get
            Return blnIsFull
        End Get
        Set(ByVal value As Boolean)
            blnIsFull = value
        End Set
    End Property

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    '<<< Functions and Subroutines >>>>>
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

    '<<< Reset All Class Update Status and HiLite Status Booleans to "False" 
    '<<< at Startup
    Public Sub ResetBlnIndicators()
        ' Resets only the flags; modes, dates, names, lists and SpecialBellID keep their values.
        blnSpecialEventApplied = False
        blnIsNewTemplateDay = False
        blnIsDeleted = False
        blnIsChanged = False
        blnIsUpdated = False
        blnIsReady = False
        blnIsBackedUp = False
        blnReadOnly = False
        blnIsFull = False
    End Sub

End Class

''' <summary>
''' Symmetric TripleDES encryption of strings, dates, period counts and activation keys, with Base64
''' text as the stored form. Two providers differ only in key: the database key by default, or the
''' registry key when blnForReg is True. A value must be decrypted with the same choice used to
''' encrypt it. Every public method catches its own errors, shows a message box and returns an empty
''' or default value.
''' </summary>
Public Class EnDecrypt


    ''' <summary>
    ''' Both providers are built once per EnDecrypt instance; their keys and IV are set in New.
    ''' </summary>
    Dim TripleDes As New TripleDESCryptoServiceProvider
    Dim TripleDesForReg As New TripleDESCryptoServiceProvider

    ''' <summary>
    ''' Derives fixed-size key material from a string: the SHA-1 digest of its UTF-16 bytes, cut or
    ''' zero-padded to the requested byte length.
    ''' </summary>
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider

        ' Hash the key 
        Dim keyBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(key)
        ' SHA-1 gives 20 bytes. ReDim Preserve below keeps the first 8 for an IV (64-bit block)
        ' and extends to 24 for the default 192-bit TripleDES key, with the last 4 bytes zero.
        Dim hash() As Byte = sha1.ComputeHash(keyBytes)

        ' Truncate or pad the hash 
        ReDim Preserve hash(length - 1)
        Return hash
    End Function
    Sub New()
        ' Initialize the crypto providers: one with the database key, one with the registry key.
        TripleDes.Key = TruncateHash(gcstrDbKeyforEnDecrypt, TripleDes.KeySize \ 8)
        ' The IV is derived from a fixed input, so it never varies. The same plaintext under the
        ' same key therefore always produces the same ciphertext, which lets stored values be
        ' compared in encrypted form.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
        TripleDesForReg.Key = TruncateHash(gcstrRegKeyforEnDecrypt, TripleDesForReg.KeySize \ 8)
        ' The registry provider reuses the same IV; only the key differs.
        TripleDesForReg.IV = TripleDes.IV

    End Sub

    ''' <summary>
    ''' The date is encrypted as its culture-dependent short date text. On failure EncryptText has
    ''' already shown a message and returns an empty string.
    ''' </summary>
    Public Function EncryptDate(ByVal dtDate As Date, Optional ByVal blnForReg As Boolean = False) As String
        'Encrypts a given Date in Short Date Format, with the registry key if blnForReg, else the database key
        Dim strText As String = ""
        ' Convert Short Date to simple String
        strText = dtDate.ToShortDateString
        Try
            If Not String.IsNullOrEmpty(strText) Then
                strText = EncryptText(strText, blnForReg)
            End If
        Catch ex As Exception
            MsgBox("Encrypt trial code exception: " & ex.Message)
            Return strText
        End Try
        Return strText
    End Function

    Public Function DecryptDateText(ByVal strEncryptedDateString As String, Optional ByVal blnForReg As Boolean = False) As Date
        'Decrypts an encrypted String Back to an Original Short Date Format, with the key EncryptDate used
        Dim dtDate As Date = Nothing
        Try
            If Not String.IsNullOrEmpty(strEncryptedDateString) Then
                ' CDate parses with the current culture, so decryption needs the culture that
                ' produced the short date text. An empty decrypt result makes CDate throw, and the
                ' method then returns the default Date.
                dtDate = CDate(DecryptText(strEncryptedDateString, blnForReg))
            End If
        Catch ex As Exception
            MsgBox("Decrypt trial code exception: " & ex.Message)
            Return dtDate
        End Try
        Return dtDate
    End Function

    ''' <summary>
    ''' An empty or Nothing input returns an empty string without attempting decryption.
    ''' </summary>
    Public Function DecryptLicenseCode(ByVal strEncryptedCode As String, ByVal blnForReg As Boolean) As String
        'Decrypts an encrypted Licence Code or Statement Back to its Original Text
        Dim strText As String = ""
        If Not String.IsNullOrEmpty(strEncryptedCode) Then
            strText = DecryptText(strEncryptedCode, blnForReg)
        End If
        Return strText
    End Function

    ''' <summary>
    ''' Always uses the database key.
    ''' </summary>
    Public Function DecryptStatementCode(ByVal strEncryptedStatement As String) As String
        'Decrypts an encrypted Licence Statement from the Database Back to its Original Text
        Return DecryptLicenseCode(strEncryptedStatement, False)
    End Function

    ''' <summary>
    ''' Always uses the database key. Any failure, including text that is not a whole number,
    ''' returns 0.
    ''' </summary>
    Public Function DecryptPeriodNumberText(ByVal strEncryptedPeriod As String) As Integer
        'Decrypts an encrypted Period from the Database Back to its Number of Days
        Dim intDays As Integer = 0
        Try
            If Not String.IsNullOrEmpty(strEncryptedPeriod) Then
                intDays = CInt(DecryptText(strEncryptedPeriod))
            End If
        Catch ex As Exception
            MsgBox("Decrypt period code exception: " & ex.Message)
            Return 0
        End Try
        Return intDays
    End Function

    Public Function EncryptActivationKey(ByVal strSN As String) As String
        'Encrypts an Activation Key by Adding an "S" prefix and an "N" Suffix to Original SN String
        ' and Encrypting the Resulting String 
        Dim strText As String = ""
        Try
            ' TrimEnd runs before the empty check, so input made only of trailing whitespace
            ' yields an empty result. A Nothing input throws here, is caught, and returns an empty
            ' string.
            strSN = strSN.TrimEnd()
            If Not String.IsNullOrEmpty(strSN) Then
                'Add S prefix and N suffix to SN
                Dim strTemp As String = "S"
                ' The serial number is wrapped as "S" & SN & "N" and encrypted with the database
                ' key; DecryptActivationKey strips exactly those two characters.
                strTemp &= strSN & "N"
                'Encrypt String with Prefix and Suffix Added
                strText = EncryptText(strTemp)
            End If
        Catch ex As Exception
            MsgBox("EncryptActivationKey() exception: " & ex.Message)
            Return strText
        End Try
        Return strText
    End Function

    Public Function DecryptActivationKey(ByVal strEncryptedKey As String) As String
        'Decrypts a given encrypted Activation Key Back to an Original SN by 
        'First Decrypting the Encrypted Key
        'Then by removing the First Character, the Prefix, and the Last Character, the
        'Suffix
        Dim strText As String = ""
        Dim strTemp As String
        Try
            If Not String.IsNullOrEmpty(strEncryptedKey) Then
                'Decrypt the Activation Key String
                strText = DecryptText(strEncryptedKey)
                ' Only plaintext longer than 3 characters has its first and last characters
                ' removed; shorter text is returned as decrypted.
                If strText.Length > 3 Then
                    strTemp = strText.Remove(0, 1)
                    strText = strTemp.Remove(strTemp.Length - 1, 1)
                End If
            End If
        Catch ex As Exception
            MsgBox("DecryptActivationKey() exception: " & ex.Message)
            Return strText
        End Try
        Return strText
    End Function

    ''' <summary>
    ''' Turns the text into UTF-16 bytes, encrypts them into a memory stream, and returns the Base64
    ''' form of the ciphertext.
    ''' </summary>
    Private Function EncryptText(ByVal strText As String, Optional ByVal blnForReg As Boolean = False) As String
        Dim strEncryptedText As String = ""

        Try
            Dim plaintextBytes() As Byte = System.Text.Encoding.Unicode.GetBytes(strText)
            Dim ms As New System.IO.MemoryStream
            ' CreateEncryptor uses the provider's default CBC mode with PKCS7 padding. A
            ' 10-character string is 20 bytes, padded to 24, which Base64 renders as 32
            ' characters.
            Dim encStream As New CryptoStream(ms, If(blnForReg, TripleDesForReg, TripleDes).CreateEncryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

            encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
            ' Writes the final padded block; without it the last partial block would be missing
            ' from ms.
            encStream.FlushFinalBlock()

            strEncryptedText = Convert.ToBase64String(ms.ToArray)

        Catch ex As Exception
            MsgBox("Encrypt text exception: " & ex.Message)
            Return strEncryptedText
        End Try
        Return strEncryptedText
    End Function


    ''' <summary>
    ''' Reverses EncryptText: Base64 to bytes, decrypt with the chosen key, then UTF-16 to string.
    ''' </summary>
    Private Function DecryptText(ByVal strEncryptedText As String, Optional ByVal blnForReg As Boolean = False) As String

        Dim strText As String = ""

        Try
            Dim encryptedBytes() As Byte = Convert.FromBase64String(strEncryptedText)
            Dim ms As New System.IO.MemoryStream
            Dim decStream As New CryptoStream(ms, If(blnForReg, TripleDesForReg, TripleDes).CreateDecryptor(), System.Security.Cryptography.CryptoStreamMode.Write)

            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            ' With the wrong key or corrupted input, the padding check here usually throws; the
            ' method then shows a message and returns an empty string.
            decStream.FlushFinalBlock()
            strText = System.Text.Encoding.Unicode.GetString(ms.ToArray)
        Catch ex As Exception
            MsgBox("Decrypt text exception: " & ex.Message)
            Return strText
        End Try
        Return strText
    End Function
End Class

''' <summary>
''' Builds machine identifiers from WMI data and checks activation keys against them.
''' GetSerialNumber feeds ValidateActivationKey through EnDecrypt. The two GetAndConvert methods
''' concatenate hardware values and return them as an uppercase MD5 hex string.
''' </summary>
Public Class HardwareInfo

    Private strSN As String = ""
    Sub New()
    End Sub

    ''' <summary>
    ''' Queries WMI on every read. It returns "E", then the processor ID reversed, then "F", or "EF"
    ''' if no processor ID was read.
    ''' </summary>
    Public ReadOnly Property GetSerialNumber() As String
        Get
            strSN = "E" & StrReverse(GetProcessorId()) & "F"
            Return strSN
        End Get
    End Property

    ''' <summary>
    ''' Decrypting removes the outer S and N that EncryptActivationKey adds. The comparison then
    ''' needs the remainder to equal "S" &amp; GetSerialNumber &amp; "N", so a key passes only if it
    ''' is EncryptActivationKey applied to that already-wrapped serial. Empty or failed decryption
    ''' gives False.
    ''' </summary>
    Public Function ValidateActivationKey(ByVal strActivationKey As String) As Boolean
        Dim blnIsValid As Boolean = False

        Try
            Dim objEnDecrypt As New EnDecrypt
            Dim strDecryptedKey As String = objEnDecrypt.DecryptActivationKey(strActivationKey)
            If Not String.IsNullOrEmpty(strDecryptedKey) Then
                'Add S prefix and N suffix to SN
                Dim strSerialNumber As String = "S" & GetSerialNumber & "N"
                If strDecryptedKey = strSerialNumber Then
                    blnIsValid = True
                Else
                    blnIsValid = False
                End If
            End If
        Catch ex As Exception
            MsgBox("ValidateActivationKey() Exception: " & ex.Message)
            Return blnIsValid
        End Try
        Return blnIsValid
    End Function

    ''' <summary>
    ''' Returns the WMI processorId, or the empty string if the query fails (after showing a message
    ''' box).
    ''' </summary>
    Private Function GetProcessorId() As String

        Dim strProcessorId As String = String.Empty 'variable to be used to catch the cpu id

        Try
            Dim oquery As SelectQuery = New SelectQuery("Win32_processor") 'connect to the processor class 
            Dim osearcher As ManagementObjectSearcher = New ManagementObjectSearcher(oquery) 'prepare for a search of it
            Dim strOsName As String = String.Empty

            For Each managementObject As ManagementObject In osearcher.Get
                ' Each processor overwrites the previous value, so on a machine with several
                ' processors the last one returned wins.
                strProcessorId = managementObject("processorId").ToString 'using our query object collection see if it contains  the processor id
            Next
        Catch ex As Exception
            MsgBox("GetProcessorId() Exception: " & ex.Message)
            Return strProcessorId
        End Try
        Return strProcessorId
    End Function

    ''' <summary>
    ''' Processor ID followed by the MAC address. The order matters, because swapping the parts
    ''' changes the hash.
    ''' </summary>
    Public Function GetAndConvertProcessorIdAndMACAddress() As String
        Dim strIDs As String = ""

        strIDs = GetProcessorId()
        strIDs &= GetMACAddress()

        ' 16 MD5 bytes give 32 lowercase hex digits, which UCase turns to uppercase.
        Return UCase(getMD5Hash(strIDs))

    End Function

    ''' <summary>
    ''' Returns the MAC address of the first IP-enabled network adapter with its colons removed,
    ''' e.g. a 17-character colon form becomes 12 characters. It returns empty if no adapter
    ''' qualifies. WMI errors are not caught here.
    ''' </summary>
    Private Function GetMACAddress() As String
        Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances
        Dim MACAddress As [String] = String.Empty
        For Each mo As ManagementObject In moc
            ' Once an address has been found, the remaining adapters are skipped.
            If MACAddress.Equals(String.Empty) Then
                If CBool(mo("IPEnabled")) Then
                    MACAddress = mo("MacAddress").ToString()
                End If
                mo.Dispose()
            End If
            MACAddress = MACAddress.Replace(":", String.Empty)
        Next
        Return MACAddress
    End Function

    ''' <summary>
    ''' Reads the volume serial of the given drive letter through a WMI object path such as
    ''' win32_logicaldisk.deviceid="C:". A missing drive or value raises an exception to the caller.
    ''' </summary>
    Private Function GetVolumeSerial(Optional ByVal strDriveLetter As String = "C") As String
        Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
        disk.Get()
        Return disk("VolumeSerialNumber").ToString()
    End Function

    ''' <summary>
    ''' As with the processor ID, the last baseboard returned wins. Unlike GetProcessorId, errors
    ''' propagate.
    ''' </summary>
    Private Function GetMotherBoardID() As String
        Dim strMotherboardID As String = String.Empty 'variable to be used to catch the motherboard id 

        Dim oquery As SelectQuery = New SelectQuery("Win32_BaseBoard") 'connect to the motherboard class 
        Dim osearcher As ManagementObjectSearcher = New ManagementObjectSearcher(oquery) 'prepare for a search of it
        For Each managementObject As ManagementObject In osearcher.Get
            strMotherboardID = managementObject("SerialNumber").ToString 'using our query object collection see if it contains  the motherboard id
        Next

        Return strMotherboardID
    End Function

    ''' <summary>
    ''' Concatenates processor ID, MAC, C: volume serial and baseboard serial in that fixed order,
    ''' then hashes. Any failure in the last three helpers propagates, because none of them catches
    ''' exceptions.
    ''' </summary>
    Public Function GetAndConvertIDs() As String

        Dim strIDs As String = ""
        strIDs = GetProcessorId()
        strIDs &= GetMACAddress()
        strIDs &= GetVolumeSerial()
        strIDs &= GetMotherBoardID()

        Return UCase(getMD5Hash(strIDs))

    End Function

    ''' <summary>
    ''' Produces lowercase hex of the MD5 digest; callers apply UCase.
    ''' </summary>
    Private Function getMD5Hash(ByVal strToHash As String) As String

        Dim md5Obj As New MD5CryptoServiceProvider
        ' ASCII encoding turns any non-ASCII character into "?", so such inputs hash as if that
        ' character were "?".
        Dim bytesToHash() As Byte = System.Text.Encoding.ASCII.GetBytes(strToHash)
        bytesToHash = md5Obj.ComputeHash(bytesToHash)
        Dim strResult As String = ""
        For Each b As Byte In bytesToHash
            ' "x2" gives two digits per byte, keeping leading zeros, so the result is always 32
            ' characters.
            strResult += b.ToString("x2")
        Next

        Return strResult

    End Function


End Class

'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
' END of HardwareInfo Class
'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

Public Class HolidayUnderChange

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    '<<< HolidayUnderChange Data Model for Day's Date or Name Changes 
    '<<< in the Building's Holiday Calendar
    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Snapshots the holiday's name and date before an edit, and keeps a reference to the row
    ''' itself. Later edits to that object show through RowBackup but not through PreviousName or
    ''' PreviousDate. A Nothing holiday gives a single-space name and the default Date. RowIndex
    ''' defaults to -1.
    ''' </summary>
    Public Sub New(ByVal Holiday As HolidayGridData, ByVal State As Integer, Optional ByVal RowIndex As Integer = -1, Optional ByVal IsSettled As Boolean = False)

        objRowBeforeChange = Holiday

        'Make copies of the Holiday Data's Name and Date before a change has been affected.
        If objRowBeforeChange Is Nothing Then
            strPreviousName = " "
            dtPreviousDate = Nothing
        Else
            ' Copied into fields now, so the values before the change survive edits made to the
            ' row afterwards.
            strPreviousName = objRowBeforeChange.Holiday
            dtPreviousDate = objRowBeforeChange.GetDate()
        End If

        intRowIndex = RowIndex

        intState = State
        blnIsSettled = IsSettled
    End Sub

    ''' <summary>
    ''' Field initializers run before the constructor body, so the constructor's assignment replaces
    ''' this fresh instance.
    ''' </summary>
    Private objRowBeforeChange As HolidayGridData = New HolidayGridData
    Public Property RowBackup() As HolidayGridData
        Get
            Return objRowBeforeChange
        End Get
        Set(ByVal value As HolidayGridData)
            objRowBeforeChange = value
        End Set
    End Property


    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    Private strPreviousName As String = " "
    Private dtPreviousDate As Date = Nothing
    ''' <summary>
    ''' -1 for RowIndex and State marks values that were never assigned, as in the parameterless
    ''' constructor.
    ''' </summary>
    Private intRowIndex As Integer = -1
    Private intState As Integer = -1
    Private blnIsSettled As Boolean = False

    Public Property PreviousName() As String
        Get
            Return strPreviousName
        End Get
        Set(ByVal value As String)
            strPreviousName = value
        End Set
    End Property

    Public Property PreviousDate() As Date
        Get
            Return dtPreviousDate
        End Get
        Set(ByVal value As Date)
            dtPreviousDate = value
        End Set
    End Property

    Public Property RowIndex() As Integer
        Get
            Return intRowIndex
        End Get
        Set(ByVal value As Integer)
            intRowIndex = value
        End Set
    End Property

    Public Property State() As Integer
        Get
            Return intState
        End Get
        Set(ByVal value As Integer)
            intState = value
        End Set
    End Property

    Public Property IsSettled() As Boolean
        Get
            Return blnIsSettled
        End Get
        Set(ByVal value As Boolean)
            blnIsSettled = value
        End Set
    End Property

End Class
'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
' END of HolidayUnderChange Data Class
'<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<

'<<< IndexObjectBackup Class for Holding Backup lists for Table Row Deletions
'<<< Maintains Individual Table Row's Index and data Object for Recapture into 
'<<< an unconfirmed Deleted Row's Index and Object Data for Restoration back into
'<<< the Row List if it should be cancelled prior to Approval for Updating or 
'<<< Update happens
Public Class IndexObjectBackup

    ''' <summary>
    ''' Pairs a row's former index with its data object, plus an optional name, so a deleted row can
    ''' be restored where it was. The parameterless constructor gives Data a fresh placeholder
    ''' Object, so Data is not Nothing.
    ''' </summary>
    Public Sub New()
        objData = New Object
    End Sub

    ''' <summary>
    ''' Stores Data as given; the object is referenced, not copied.
    ''' </summary>
    Public Sub New(ByVal Index As Integer, ByVal Data As Object, Optional ByVal Name As String = "")
        intIndex = Index
        strItemName = Name
        objData = Data
    End Sub

    ''' <summary>
    ''' Stays -1 when the parameterless constructor is used and no Index is assigned.
    ''' </summary>
    Private intIndex As Integer = -1
    Private objData As Object
    Private strItemName As String = ""

    Public Property Index() As Integer
        Get
            Return intIndex
        End Get
        Set(ByVal value As Integer)
            intIndex = value
        End Set
    End Property

    '<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<
    Public Property ItemName() As String
        Get
            Return strItemName
        End Get
        Set(ByVal value As String)
            strItemName = value
        End Set
    End Property

    Public Property Data() As Object

        Get
            Return objData
        End Get
        Set(ByVal value As Object)
            objData = value
        End Set
    End Property

End Class
