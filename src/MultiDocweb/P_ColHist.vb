' Keeps a separate navigation history for each exBrowser. P_Col_Browser maps each browser object
' to its own P_Col_History, and addItem only records items for browsers registered beforehand with
' addBrowser. P_Col_History stores PreviewItem entries in a Hashtable under the integer keys 0 to
' count-1, oldest first. It can trim the oldest entries, or build new histories that hold the same
' PreviewItem objects in newest-first order.
Option Strict On
Option Explicit On
Public Class P_Col_Browser
    Private hash As New System.Collections.Hashtable
    Public Sub clear()
        Dim itm As P_Col_History
        For Each j As Object In hash.Keys
            itm = CType(hash.Item(j), P_Col_History)
            itm.clear()
        Next
        hash.Clear()
        hash = New System.Collections.Hashtable
    End Sub

    Public Sub addBrowser(ByVal browser As exBrowser)
        Dim m As New P_Col_History
        ' Indexer assignment is used rather than Add, so registering a browser again replaces its
        ' history with an empty one instead of throwing.
        hash.Item(browser) = m
    End Sub

    Public Sub addItem(ByVal Browser As exBrowser, ByVal Item As PreviewItem)
        ' Items for a browser that was never registered are dropped without notice.
        If hash.ContainsKey(Browser) Then
            Dim itm As P_Col_History = CType(hash.Item(Browser), P_Col_History)
            itm.add(Item)
        End If
    End Sub

    Default Public Property History(ByVal Browser As exBrowser) As P_Col_History
        Get
            If hash.ContainsKey(Browser) Then
                Return CType(hash.Item(Browser), P_Col_History)
            End If
            Return Nothing
        End Get
        Set(ByVal value As P_Col_History)
            If hash.ContainsKey(Browser) Then
                hash.Item(Browser) = value
            End If
        End Set
    End Property
End Class

Public Class P_Col_History
    Private hash As New System.Collections.Hashtable
    ''' <summary>
    ''' Holds both the next key to assign and the entry count, because add and removeFirst keep the
    ''' keys consecutive from 0.
    ''' </summary>
    Private icount As Integer = 0
    Public Sub clear()
        Dim itm As PreviewItem
        For Each j As Object In hash.Keys
            itm = CType(hash.Item(j), PreviewItem)
            ' The items themselves are blanked, not only removed, so any history built by From or
            ' GetLast that holds the same objects sees them emptied as well.
            itm.Image = Nothing
            itm.Link = Nothing
            itm.Title = Nothing
        Next
        hash.Clear()
        hash = New System.Collections.Hashtable
        icount = 0
    End Sub

    Public ReadOnly Property Keys() As ICollection
        Get
            Return hash.Keys
        End Get
    End Property
    Public ReadOnly Property Values() As ICollection
        Get
            Return hash.Values
        End Get
    End Property

    Public ReadOnly Property count() As Integer
        Get
            Return icount
        End Get
    End Property
    Default Public ReadOnly Property item(ByVal Index As Integer) As PreviewItem
        Get
            If hash.ContainsKey(Index) Then
                Return CType(hash.Item(Index), PreviewItem)
            End If
            Return Nothing
        End Get
    End Property

    Public Function ContainsKey(ByVal Index As Integer) As Boolean
        Return hash.ContainsKey(Index)
    End Function

    Public Sub add(ByVal item As PreviewItem)
        hash.Add(icount, item)
        icount += 1
    End Sub

    Public Sub removeFirst(ByVal Value As Integer)
        ' Keeps entries Value to icount-1 renumbered from 0, dropping the Value oldest. For
        ' example, with icount 5 and Value 2, old keys 2,3,4 become 0,1,2 and icount becomes 3. A
        ' Value of icount-1 or more empties the history.
        If Value >= (icount - 1) Then
            hash.Clear()
            icount = 0
        ElseIf Value < (icount - 1) Then
            Dim h As New Hashtable
            Dim cnt As Integer = 0
            For i As Integer = Value To icount - 1
                h.Add(cnt, hash(i))
                cnt += 1
            Next
            hash = h
            icount = cnt
        End If
    End Sub


    ''' <summary>
    ''' Going from the newest entry to the oldest, returns the entries after the first one whose
    ''' link matches url (the pages before it), skipping any with that same link. Returns Me when
    ''' none qualify.
    ''' </summary>
    Public Function From(ByVal url As String) As P_Col_History
        Dim hist As P_Col_History = New P_Col_History
        Dim inel As Boolean = False
        Dim itm As PreviewItem
        ' Example: with links A,B,C,B at keys 0 to 3 and url B, key 3 sets inel, C is added, key 1
        ' is skipped and A is added, giving C then A.
        For j As Integer = icount - 1 To 0 Step -1
            itm = Me.item(j)
            If inel And itm.Link <> url Then
                hist.add(itm)
            End If
            If itm.Link = url Then inel = True
        Next
        If hist.count > 0 Then
            Return hist
        Else
            Return Me
        End If
    End Function

    Public Function GetLast(ByVal Value As Integer) As P_Col_History
        ' Otherwise returns Value+1 entries, newest first; with icount 5 and Value 2 it copies
        ' keys 4,3,2. A Value past the last index returns this history itself, not a copy.
        If Value > icount - 1 Then
            Return Me
        Else
            Dim hist As New P_Col_History
            For i As Integer = icount - 1 To 0 Step -1

                hist.add(Me.item(i))
                If hist.count - 1 = Value Then
                    Return hist
                End If

            Next
            Return Me
        End If
    End Function

End Class
