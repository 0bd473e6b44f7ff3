Imports Xunit

Public Class LinkedListTests

    Private Function ListOf(ByVal ParamArray strItems As String()) As clsLinkedList
        Dim objList As New clsLinkedList()
        For Each strItem As String In strItems
            objList.InsertNode(strItem)
        Next
        Return objList
    End Function

    <Fact>
    Public Sub InsertAndWalkForwardAndBack()
        Dim objList As clsLinkedList = ListOf("a", "b", "c")
        Assert.Equal(3, objList.Count())
        ' The node inserted last is the current one.
        Assert.Equal("c", objList.GetCurrent())
        ' Moving past either end returns -1 as a Long instead of an item and leaves the current
        ' node where it was, as the later GetCurrent and GetPrevious show.
        Assert.Equal(-1L, objList.GetNext())
        Assert.Equal("b", objList.GetPrevious())

        Assert.Equal("a", objList.GetFirst())
        Assert.Equal(-1L, objList.GetPrevious())
        Assert.Equal("b", objList.GetNext())
        ' Index counts from 0, and GetListBackwardCount gives the number of nodes before the
        ' current one, which is 1 for b.
        Assert.Equal(1, objList.Index())
        Assert.Equal(1, objList.GetListBackwardCount())
        Assert.Equal("c", objList.GetNext())
        Assert.Equal(-1L, objList.GetNext())
        Assert.Equal("c", objList.GetCurrent())
        Assert.Equal("b", objList.GetPrevious())
        ' After GetPrevious the current node is b, so b is the node that becomes B.
        objList.ReplaceDataInCurrentNode("B")
        Assert.Equal("B", objList.GetCurrent())
        ' An empty list also answers -1.
        Assert.Equal(-1L, New clsLinkedList().GetFirst())
    End Sub

    <Fact>
    Public Sub RemoveTheFirstAMiddleAndTheLastNode()
        Dim objList As clsLinkedList = ListOf("a", "b", "c", "d")
        objList.GetFirst()
        ' Removing the first node makes the next one current, at index 0.
        objList.RemoveCurrentNode()
        Assert.Equal(3, objList.Count())
        Assert.Equal("b", objList.GetCurrent())
        Assert.Equal(0, objList.Index())

        objList.GetNext()
        ' Removing c from the middle makes its successor d current at the same index 1, with b
        ' still linked before it.
        objList.RemoveCurrentNode()
        Assert.Equal("d", objList.GetCurrent())
        Assert.Equal(1, objList.Index())
        Assert.Equal("b", objList.GetPrevious())

        objList.GetNext()
        ' Removing the last node moves back to its predecessor, b.
        objList.RemoveCurrentNode()
        Assert.Equal(1, objList.Count())
        Assert.Equal("b", objList.GetCurrent())
        Assert.Equal(-1L, objList.GetNext())
        Assert.Equal("b", objList.GetFirst())
    End Sub

    <Fact>
    Public Sub RemoveTheOnlyNodeAndClear()
        Dim objList As clsLinkedList = ListOf("a")
        ' Removing the only node leaves an empty list whose index is -1.
        objList.RemoveCurrentNode()
        Assert.Equal(0, objList.Count())
        Assert.Equal(-1, objList.Index())
        Assert.Equal(-1L, objList.GetFirst())

        objList = ListOf("a", "b", "c")
        objList.GetNext()
        ' Clear gives the same empty state, and the list accepts new nodes afterwards.
        objList.Clear()
        Assert.Equal(0, objList.Count())
        Assert.Equal(-1, objList.Index())
        Assert.Equal(-1L, objList.GetFirst())
        objList.InsertNode("d")
        Assert.Equal(1, objList.Count())
        Assert.Equal("d", objList.GetFirst())
    End Sub

End Class

Public Class CTimerTests

    <Fact>
    Public Sub RegisteredCallbackEveryFifthTickMinuteEveryTenthHourEveryThirtieth()
        ' lngSeconds is Shared, so it is reset first; otherwise ticks left over from other tests
        ' would shift which ticks fire.
        CTimer.lngSeconds = 0
        Dim objTimer As New CTimer()
        Dim lstSeconds As New List(Of Integer)
        Dim lstMinutes As New List(Of Integer)
        Dim lstHours As New List(Of Integer)
        objTimer.Register(Sub(intTime) lstSeconds.Add(intTime))
        AddHandler objTimer.evtMinute, Sub(intTime) lstMinutes.Add(intTime)
        AddHandler objTimer.evtHour, Sub(intTime) lstHours.Add(intTime)
        For i As Integer = 1 To 60
            ' Each OnTimer adds one tick: the registered callback fires on every 5th, evtMinute on
            ' every 10th and evtHour on every 30th, each given the tick count, so tick 30 reaches
            ' all three.
            objTimer.OnTimer()
        Next
        Assert.Equal({5, 10, 15, 20, 25, 30, 35, 40, 45, 50, 55, 60}, lstSeconds)
        Assert.Equal({10, 20, 30, 40, 50, 60}, lstMinutes)
        Assert.Equal({30, 60}, lstHours)
    End Sub

End Class
