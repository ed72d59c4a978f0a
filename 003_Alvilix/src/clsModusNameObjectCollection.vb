' Makes the protected members of NameObjectCollectionBase public, as a keyed collection of values.
' Items can be read by position, cast to clsModusShape, or by key, as Object. They can also be
' added, replaced, removed by key or by position, and cleared.
Option Strict Off
Option Explicit On

Imports System.Collections.Specialized

Public Class clsModusNameObjectCollection
    Inherits NameObjectCollectionBase

    ''' <summary>
    ''' Overwritten on every indexed read, so the initial new clsModusShape only lasts until the
    ''' first read.
    ''' </summary>
    Private m_Iterator As New clsModusShape

    Default Public ReadOnly Property Item(ByVal index As Integer) As clsModusShape
        Get
            ' CType throws if the value at this position is not a clsModusShape. BaseGet throws
            ' for an out-of-range index.
            m_Iterator = CType(BaseGet(index), clsModusShape)
            Item = m_Iterator
        End Get
    End Property

    Default Public Property Item(ByVal key As String) As Object
        Get

            ' BaseGet returns the first value stored under the key, or Nothing when the key is
            ' absent.
            Item = BaseGet(key)

        End Get
        Set(ByVal Value As Object)
            ' BaseSet replaces the first value under the key, or adds a new entry when the key is
            ' absent.
            BaseSet(key, Value)
        End Set
    End Property

    Public ReadOnly Property AllKeys() As String()
        Get

            AllKeys = BaseGetAllKeys()

        End Get
    End Property

    Public ReadOnly Property AllValues() As Array
        Get

            AllValues = BaseGetAllValues()

        End Get
    End Property

    Public ReadOnly Property HasKeys() As Boolean
        '//////////////////////////////////////////////////
        '//
        '// Get client to check for keys.
        '//
        '//////////////////////////////////////////////////
        Get

            ' True when at least one entry has a key that is not Nothing.
            HasKeys = BaseHasKeys()

        End Get
    End Property

    ''' <summary>
    ''' BaseAdd accepts duplicate keys. Adding the same key twice keeps both entries, and lookups by
    ''' key return the first one.
    ''' </summary>
    Public Sub Add(ByVal key As String, ByVal value As Object)
        '//////////////////////////////////////////////////
        '//
        '// Allow client to add items.
        '//
        '//////////////////////////////////////////////////

        BaseAdd(key, value)

    End Sub

    ''' <summary>
    ''' BaseRemove removes every entry stored under the key.
    ''' </summary>
    Public Sub Remove(ByVal key As String)
        '//////////////////////////////////////////////////
        '//
        '// Allow client to remove items by key.
        '//
        '//////////////////////////////////////////////////
        BaseRemove(key)
    End Sub


    ''' <summary>
    ''' BaseRemoveAt shifts later entries down one position.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        '//////////////////////////////////////////////////
        '//
        '// Allow client to remove items by index.
        '//
        '//////////////////////////////////////////////////
        BaseRemoveAt(index)
    End Sub


    Public Sub Clear()
        '//////////////////////////////////////////////////
        '//
        '// Allow client to clear the collection
        '//
        '//////////////////////////////////////////////////
        BaseClear()
    End Sub

End Class
