Imports Xunit

Public Class EditingStateTests

    ''' <summary>
    ''' DayBellState and DayBellInfo share the same flag rules.
    ''' </summary>
    <Theory>
    <InlineData(GetType(DayBellState))>
    <InlineData(GetType(DayBellInfo))>
    Public Sub DayFlagsCascade(ByVal objType As Type)
        ' The object is late-bound, so the same property names are set on either type at run time;
        ' both types need a public parameterless constructor.
        Dim objState As Object = Activator.CreateInstance(objType)
        objState.IsChanged = True
        objState.IsReady = True
        objState.IsDeleted = True
        ' After the three sets, IsUpdated is on and both IsChanged and IsReady are off.
        Assert.True(objState.IsUpdated)
        Assert.False(objState.IsChanged)
        Assert.False(objState.IsReady)

        objState.IsBackedUp = True
        objState.IsChanged = True
        objState.IsUpdated = False
        ' Turning IsUpdated off also clears IsDeleted, IsBackedUp and IsChanged.
        Assert.False(objState.IsDeleted)
        Assert.False(objState.IsBackedUp)
        Assert.False(objState.IsChanged)

        objState.IsChanged = True
        objState.IsReady = True
        objState.IsChanged = False
        ' Clearing IsChanged clears IsReady, and clearing IsReady clears IsChanged in turn.
        Assert.False(objState.IsReady)
        objState.IsChanged = True
        objState.IsReady = False
        Assert.False(objState.IsChanged)
        ' Clearing IsDeleted leaves the others.
        objState.IsUpdated = True
        objState.IsDeleted = False
        Assert.True(objState.IsUpdated)
    End Sub

    <Fact>
    Public Sub DayBellInfoResetsItsFlags()
        Dim objInfo As New DayBellInfo()
        objInfo.IsFull = True
        objInfo.SpecialEventApplied = True
        objInfo.IsUpdated = True
        objInfo.ResetBlnIndicators()
        Assert.False(objInfo.IsFull)
        Assert.False(objInfo.SpecialEventApplied)
        Assert.False(objInfo.IsUpdated)
    End Sub

    <Fact>
    Public Sub PreviousValuesShiftOnEverySet()
        Dim objCell As New GridCellCoordinate()
        objCell.CurrentRowNumber = 3
        ' Each set moves the old current value into the previous one, so the first set exposes -2,
        ' the value held before any set.
        Assert.Equal(-2, objCell.PreviousRowNumber)
        objCell.CurrentRowNumber = 5
        Assert.Equal(3, objCell.PreviousRowNumber)

        Dim objState As New TemplateDataState()
        objState.CurrentType = 1
        objState.CurrentType = 2
        Assert.Equal(1, objState.PreviousType)
        objState.CurrentName = "A"
        objState.CurrentName = "B"
        Assert.Equal("A", objState.PreviousName)
        objState.CurrentRowIndex = 4
        objState.CurrentRowIndex = 4
        ' The shift happens even when the new value equals the old one.
        Assert.Equal(4, objState.PreviousRowIndex)
        Dim lstFirst As New List(Of String)
        objState.CurrentDataList = lstFirst
        objState.CurrentDataList = New List(Of String)
        ' PreviouseDataList is the very list set before, not a copy.
        Assert.Same(lstFirst, objState.PreviouseDataList)
    End Sub

    <Fact>
    Public Sub TermUnderChangePassesThroughToItsTerm()
        Dim objChange As New TermUnderChange()
        Dim objTerm As New TermGridData("1", "01/02/2026", "03/30/2026")
        objChange.UnderChangeTerm = objTerm
        objChange.UnderChangeTermEnd = "04/02/2026"
        ' UnderChangeTerm holds the given TermGridData itself, so setting the end changes that
        ' object's Ending.
        Assert.Equal("04/02/2026", objTerm.Ending)
        Assert.Equal("1", objChange.UnderChangeTermNo)
        Assert.Equal("01/02/2026", objChange.UnderChangeTermStart)
        objChange.TermNo = "2"
        ' TermNo writes to TermData, which is a different object from UnderChangeTerm, so the
        ' original term keeps 1.
        Assert.Equal("2", objChange.TermData.Term)
        Assert.Equal("1", objTerm.Term)
    End Sub

    <Fact>
    Public Sub HolidayTextAndSnapshot()
        ' Year 9000 marks a holiday that comes every year; its Day text is day/month with no year,
        ' so 5 March gives 5/3.
        Dim objEveryYear As New HolidayGridData("New Year", New Date(9000, 3, 5))
        Assert.True(objEveryYear.IsEveryYear())
        Assert.Equal("5/3", objEveryYear.Day)
        Dim objOnce As New HolidayGridData("Open Day", New Date(2026, 3, 5))
        Assert.False(objOnce.IsEveryYear())
        ' A one-off holiday shows its short date in the current culture.
        Assert.Equal(New Date(2026, 3, 5).ToString("d"), objOnce.Day)

        Dim objChange As New HolidayUnderChange(objOnce, 2, 7)
        objOnce.Holiday = "Renamed"
        ' PreviousName and PreviousDate are captured when the HolidayUnderChange is built, so a
        ' later rename leaves them alone; the third argument becomes RowIndex.
        Assert.Equal("Open Day", objChange.PreviousName)
        Assert.Equal(New Date(2026, 3, 5), objChange.PreviousDate)
        Assert.Same(objOnce, objChange.RowBackup)
        Assert.Equal(7, objChange.RowIndex)
        ' With no row, PreviousName is a single space.
        Assert.Equal(" ", New HolidayUnderChange(Nothing, 0).PreviousName)
    End Sub

End Class
