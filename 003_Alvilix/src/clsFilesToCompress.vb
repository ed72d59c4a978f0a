Option Strict Off
Option Explicit On

Imports System.Collections

''' <summary>
''' Ordered list of presentation files to compress.
''' </summary>
Public Class clsFilesToCompress
    Inherits CollectionBase

    Public Sub Add(ByVal FileToProcess As clsPresentationFile)

        List.Add(FileToProcess)

    End Sub

    ''' <summary>
    ''' An index outside 0 to Count - 1 is ignored rather than raising.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)

        ' Check to see if there is a name at the passed index.
        If index > Count - 1 Or index < 0 Then
        Else
            ' Remove the item at the passed index.
            List.RemoveAt(index)
        End If

    End Sub

    Public Sub RemoveAll()

        'Remove all items
        List.Clear()

    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As clsPresentationFile
        ' The appropriate item is retrieved from the List object and
        ' explicitly cast to the Type, then returned to the caller.
        Get
            Dim clsPresentationFileReturn As clsPresentationFile

            clsPresentationFileReturn = CType(List.Item(index), clsPresentationFile)
            Item = clsPresentationFileReturn
            clsPresentationFileReturn = Nothing

        End Get
    End Property

    Public ReadOnly Property ActiveIndex() As Integer
        ' Retrieve the index of the active item in the array.
        Get
            Dim lngIndex As Integer = -1
            Dim clsPresentationFileX As clsPresentationFile

            ' When no file is active the loop runs to its end and the result is Count, not -1. For
            ' example, three inactive files give 3 and an empty list gives 0.
            For lngIndex = 0 To Count - 1
                clsPresentationFileX = CType(List.Item(lngIndex), clsPresentationFile)
                If clsPresentationFileX.IsActive Then
                    Exit For
                End If
            Next
            ActiveIndex = lngIndex
        End Get
    End Property

End Class
