' Keeps key/value pairs in two places at once: a Hashtable for lookup by key, and an ArrayList of
' DictionaryEntry values that records their order. VBKeyedList can therefore be used both as a
' dictionary and as an indexed list. Every member that changes the contents updates both stores,
' so they hold the same keys with the same values. Enumeration goes through KeyedListEnumerator,
' which walks the ArrayList, so entries come back in list order rather than hash order. Lookups by
' key use the Hashtable, while IndexOf, ReturnKey and ReturnValue scan the list from the start.
Imports System.Collections.Specialized

Namespace Classes.Collections

    <Serializable()>
Public Class VBKeyedList
    Implements ICollection, IDictionary, IEnumerable, _
        IOrderedDictionary

    ' Implements a keyed list that causes enumeration through the list
    ' to utilize ordering in a similar fashion as the .NET ordered
    ' dictionary.
    Private objectTable As Hashtable = New Hashtable
    ''' <summary>
    ''' Holds DictionaryEntry items in the order they were added or inserted. Positions here are the
    ''' indexes used by Item(idx), Insert and RemoveAt, and this same instance is handed to each new
    ''' enumerator.
    ''' </summary>
    Private objectList As ArrayList = New ArrayList

    ' Implementation of dictionary interfaces.
    Public Sub Add(ByVal key As Object, ByVal value As Object) _
        Implements IDictionary.Add

        ' A key that is already stored is ignored without error and its value is left as it was;
        ' use Item(key) to overwrite it. A Nothing key makes Hashtable.Contains throw
        ' ArgumentNullException.
        If Not Me.Contains(key) Then
            objectTable.Add(key, value)
            objectList.Add(New DictionaryEntry(key, value))
        End If
    End Sub

    Public Sub Clear() Implements IDictionary.Clear

        objectTable.Clear()
        objectList.Clear()
    End Sub

    Public Function Contains(ByVal key As Object) As Boolean _
        Implements IDictionary.Contains

        Return objectTable.Contains(key)
    End Function

    Public Sub CopyTo(ByVal array As System.Array, _
        ByVal idx As Integer) Implements ICollection.CopyTo

        objectTable.CopyTo(array, idx)
    End Sub

    Public Sub Insert(ByVal idx As Integer, ByVal key As Object, _
        ByVal value As Object) Implements IOrderedDictionary.Insert

        ' An index equal to Count appends. With 3 entries, Insert(3, ...) is accepted and
        ' Insert(4, ...) throws.
        If idx > Me.Count Then
            Throw New ArgumentOutOfRangeException("index")
        End If

        ' The table is updated first, so a duplicate key makes Hashtable.Add throw
        ' ArgumentException before the list is touched, and the two stores stay in step.
        objectTable.Add(key, value)
        objectList.Insert(idx, New DictionaryEntry(key, value))
    End Sub

    Public Sub Remove(ByVal key As Object) Implements IDictionary.Remove

        ' A key that is not present leaves both unchanged, as IDictionary.Remove requires.
        objectTable.Remove(key)
        ' The list position is found with a linear Equals scan, so removal takes time in
        ' proportion to Count.
        Dim idx As Integer = Me.IndexOf(key)
        If idx > -1 Then objectList.RemoveAt(idx)
    End Sub

    Public Sub RemoveAt(ByVal idx As Integer) Implements IOrderedDictionary.RemoveAt

        ' Only the upper bound is checked here. A negative index is rejected when objectList(idx)
        ' is read below, with ArrayList's own ArgumentOutOfRangeException.
        If idx >= Me.Count Then
            Throw New ArgumentOutOfRangeException("index")
        End If

        ' The key must be read from the list entry before that entry is removed, because the table
        ' is indexed by key rather than by position.
        objectTable.Remove(CType(objectList(idx), _
            DictionaryEntry).Key)
        objectList.RemoveAt(idx)
    End Sub

    ''' <summary>
    ''' Each call creates a new enumerator over the live list rather than a copy, so entries added
    ''' or removed during a walk are seen by it.
    ''' </summary>
    Private Function GetEnumerator() As IDictionaryEnumerator _
        Implements IDictionary.GetEnumerator, IOrderedDictionary.GetEnumerator

        ' Note: This method is exposed to consumers with the
        ' implementation cast to IDictionary or IOrderedDictionary.
        Return New KeyedListEnumerator(objectList)
    End Function

    Private Function IEnumerable_GetEnumerator() As System.collections.IEnumerator _
        Implements IEnumerable.GetEnumerator
        Return New KeyedListEnumerator(objectList)
        ' Note: This method is exposed to consumers with the
        ' implementation cast to IEnumerable.
    End Function

    ''' <summary>
    ''' Read from the list. Because both stores are kept in step, it equals the table's count.
    ''' </summary>
    Public ReadOnly Property Count() As Integer Implements ICollection.Count
        Get
            Return objectList.Count
        End Get
    End Property

    Public ReadOnly Property IsFixedSize() As Boolean _
        Implements IDictionary.IsFixedSize
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean _
        Implements IDictionary.IsReadOnly
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property IsSynchronized() As Boolean _
        Implements ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Access by position. The getter leaves range checking to ArrayList, while the setter checks
    ''' both bounds itself.
    ''' </summary>
    Default Public Property Item(ByVal idx As Integer) As Object _
        Implements IOrderedDictionary.Item
        Get
            Return CType(objectList(idx), DictionaryEntry).Value
        End Get
        Set(ByVal Value As Object)
            If idx < 0 OrElse idx >= Me.Count Then
                Throw New ArgumentOutOfRangeException("index")
            End If

            Dim key As Object, oldDEntry As DictionaryEntry
            oldDEntry = CType(objectList(idx), DictionaryEntry)
            key = oldDEntry.Key
            ' DictionaryEntry is a structure, so the entry is replaced whole rather than edited in
            ' place. The key stays the same and only the value changes, in both stores.
            objectList(idx) = New DictionaryEntry(key, Value)
            objectTable(key) = Value
        End Set
    End Property

    Default Public Property Item(ByVal key As Object) As Object _
        Implements IDictionary.Item
        Get
            ' A missing key returns Nothing, as Hashtable does.
            Return objectTable(key)
        End Get
        Set(ByVal Value As Object)
            ' An existing key is updated in both stores at its current position. A new key goes
            ' through Add and is appended at the end.
            If objectTable.Contains(key) Then
                objectTable(key) = Value
                objectList(Me.IndexOf(key)) = _
                    New DictionaryEntry(key, Value)
            Else
                Me.Add(key, Value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Builds a new ArrayList in list order on every call, so later changes to the keyed list do
    ''' not alter a collection already returned.
    ''' </summary>
    Public ReadOnly Property Keys() As ICollection _
        Implements IDictionary.Keys
        Get
            Dim returnList As ArrayList = New ArrayList
            Dim i As Integer

            For i = 0 To objectList.Count - 1
                returnList.Add(CType(objectList(i), _
                    DictionaryEntry).Key)
            Next
            Return returnList
        End Get
    End Property

    Public ReadOnly Property Values() As ICollection _
        Implements IDictionary.Values
        Get
            Dim returnList As ArrayList = New ArrayList
            Dim i As Integer

            For i = 0 To objectList.Count - 1
                returnList.Add(CType(objectList(i), _
                    DictionaryEntry).Value)
            Next
            Return returnList
        End Get
    End Property

    Public ReadOnly Property SyncRoot() As Object _
        Implements ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    ' Utility methods for the keyed list.
    Public Function IndexOf(ByVal key As Object) As Integer
        Dim i As Integer
        ' Compares using the stored key's Equals and returns the first match. Keys are unique
        ' because Add skips duplicates and Insert throws on them, so at most one entry can match.
        For i = 0 To objectList.Count - 1
            If CType(objectList(i), DictionaryEntry).Key.Equals(key) Then
                Return i
            End If
        Next

        Return -1
    End Function

    Public Function ReturnKey(ByVal value As Object) As Object
        Dim key As Object = Nothing
        For i = 0 To objectList.Count - 1
            Dim entry As DictionaryEntry = CType(objectList(i), DictionaryEntry)
            ' Uses VB's late-bound = operator on Object values, so the test follows VB comparison
            ' rules for the runtime types. The first match in list order wins, and Nothing is
            ' returned when none match.
            If entry.Value = value Then
                key = entry.Key
                Exit For
            End If
        Next
        Return key
    End Function

    Public Function ReturnValue(ByVal Key As Object) As Object
        Dim FoundAt As Integer
        Dim MyReturn As Object = Nothing
        ' For a stored key this gives the same value as Item(key), but it is found by scanning the
        ' list instead of hashing. An absent key gives Nothing.
        FoundAt = Me.IndexOf(Key)
        If FoundAt > -1 Then
            MyReturn = CType(objectList(FoundAt), _
                        DictionaryEntry).Value
        End If
        Return MyReturn
    End Function
End Class

''' <summary>
''' Walks an ArrayList by position. It holds the list it was given and reads objs.Count on every
''' call, so a list changed during the walk shows the change instead of failing.
''' </summary>
Public Class KeyedListEnumerator
    Implements IDictionaryEnumerator

    ' Assists in enumerating through the KeyedList using the
    ' .NET ordered dictionary enumeration approach.
    Private index As Integer = -1
    Private objs As ArrayList

    Friend Sub New(ByVal list As ArrayList)

        objs = list
    End Sub

    Public Function MoveNext() As Boolean Implements _
            IEnumerator.MoveNext

        ' index starts at -1, so the first MoveNext moves to 0. For an empty list it returns False
        ' on the first call.
        index += 1
        If index >= objs.Count Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub Reset() Implements IEnumerator.Reset

        index = -1
    End Sub

    Public ReadOnly Property Current() As Object Implements _
            IEnumerator.Current
        Get
            ' Throws before the first MoveNext and after MoveNext has returned False, as
            ' IEnumerator requires.
            If index < 0 OrElse index >= objs.Count Then
                Throw New InvalidOperationException
            End If
            Return objs(index)
        End Get
    End Property

    Public ReadOnly Property Entry() As DictionaryEntry _
            Implements IDictionaryEnumerator.Entry
        Get
            ' Lists built by VBKeyedList only ever hold DictionaryEntry items, so this cast
            ' succeeds for them.
            Return CType(Me.Current, DictionaryEntry)
        End Get
    End Property

    Public ReadOnly Property Key() As Object _
            Implements IDictionaryEnumerator.Key
        Get
            Return Me.Entry.Key
        End Get
    End Property

    Public ReadOnly Property Value() As Object _
            Implements IDictionaryEnumerator.Value
        Get
            Return Me.Entry.Value
        End Get
    End Property
End Class
End Namespace
