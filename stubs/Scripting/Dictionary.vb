' Stands in for the Windows scripting runtime's Dictionary (scrrun.dll, ProgId
' Scripting.Dictionary), which the program makes with CreateObject("scripting.dictionary") and
' uses late-bound. There is no COM here: VB's CreateObject under Mono makes the class of the
' program's folder whose ProgId attribute (or full name) fits, without regard to case, so this
' class carries that ProgId. Keys keep the order in which they were added and are compared as
' they are (case counts). As in the scripting runtime, reading the Item of a missing key adds
' that key with an empty value (Nothing) and returns it, and a null string is the key "".
Imports System.Collections.Specialized
Imports System.Runtime.InteropServices

Namespace Scripting

    <ProgId("Scripting.Dictionary")>
    Public Class Dictionary
        Private ReadOnly _items As New OrderedDictionary

        Default Public Property Item(ByVal key As Object) As Object
            Get
                If key Is Nothing Then key = ""
                If Not _items.Contains(key) Then _items.Add(key, Nothing)
                Return _items(key)
            End Get
            Set(ByVal value As Object)
                If key Is Nothing Then key = ""
                _items(key) = value
            End Set
        End Property

        ''' <summary>
        ''' Adds a key that is not there yet; a key that is already there is an error.
        ''' </summary>
        Public Sub Add(ByVal key As Object, ByVal item As Object)
            If key Is Nothing Then key = ""
            If _items.Contains(key) Then Throw New ArgumentException("This key is already associated with an element of this collection.")
            _items.Add(key, item)
        End Sub

        ''' <summary>
        ''' Removes a key that is there; a missing key is an error.
        ''' </summary>
        Public Sub Remove(ByVal key As Object)
            If key Is Nothing Then key = ""
            If Not _items.Contains(key) Then Throw New ArgumentException("Element not found.")
            _items.Remove(key)
        End Sub

        Public Sub RemoveAll()
            _items.Clear()
        End Sub

        Public Function Exists(ByVal key As Object) As Boolean
            If key Is Nothing Then key = ""
            Return _items.Contains(key)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        ''' <summary>
        ''' The keys in their order, as an array from 0.
        ''' </summary>
        Public Function Keys() As Object()
            Dim result(_items.Count - 1) As Object
            _items.Keys.CopyTo(result, 0)
            Return result
        End Function

        ''' <summary>
        ''' The items in the order of their keys, as an array from 0.
        ''' </summary>
        Public Function Items() As Object()
            Dim result(_items.Count - 1) As Object
            _items.Values.CopyTo(result, 0)
            Return result
        End Function
    End Class

End Namespace
