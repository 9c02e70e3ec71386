Option Explicit On
Option Infer Off
Option Strict On
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq

Namespace ViewModel
    ''' <summary>
    ''' Remembers removed items, so GetChanges can report deletions as well as edits.
    ''' </summary>
    Public Class ViewModelCollection(Of T As IViewModel)
        Inherits BindingList(Of T)

        ''' <summary>
        ''' Add item.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
        End Sub

        ''' <summary>
        ''' Holds items marked Removed until AcceptChanges clears the list.
        ''' </summary>
        Private m_removedItems As New List(Of T)
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim item As T = Me.Items(index)
            ' A Created item was never accepted, so removing it simply drops it without recording
            ' a deletion.
            If item.State <> ViewModelState.Created Then
                item.MarkAsRemoved()
                m_removedItems.Add(item)
            End If
            MyBase.RemoveItem(index)
        End Sub

        ''' <summary>
        ''' Applies the same rule as RemoveItem to every item before clearing.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            For Each item As T In Me.Items
                If item.State <> ViewModelState.Created Then
                    item.MarkAsRemoved()
                    m_removedItems.Add(item)
                End If
            Next
            MyBase.ClearItems()
        End Sub

        ''' <summary>
        ''' Replacing an item applies the same rule as RemoveItem to the replaced one.
        ''' </summary>
        Protected Overrides Sub SetItem(index As Integer, item As T)
            Dim oldItem As T = Me.Items(index)
            If oldItem.State <> ViewModelState.Created Then
                oldItem.MarkAsRemoved()
                m_removedItems.Add(oldItem)
            End If
            MyBase.SetItem(index, item)
        End Sub

        ''' <summary>
        ''' Geef aan dat de changes geaccepteerd zijn, en de state terug onveranderd wordt
        ''' </summary>
        Public Sub AcceptChanges()
            ' Removed items are no longer in Items, so they are not accepted; they are only
            ' dropped from the list.
            For Each item As T In Me.Items
                item.AcceptChanges()
            Next
            m_removedItems.Clear()
        End Sub

        ''' <summary>
        ''' Haal de lijst met wijzigingen op
        ''' </summary>
        Public Function GetChanges() As List(Of T)
            Dim retList As New List(Of T)

            ' Returns Created and Modified items first, then Removed ones.
            Dim changedItems As IList(Of T) = Me.Items.Where(Function(item) item.State <> ViewModelState.Unchanged).Select(Function(item) item).ToList()
            retList.AddRange(changedItems)
            retList.AddRange(m_removedItems)
            Return retList
        End Function

        ''' <summary>
        ''' Toevoegen van een reeks
        ''' </summary>
        Public Sub AddRange(ByVal Items As List(Of T))
            For Each item As T In Items
                Me.Add(item)
            Next
        End Sub

        ''' <summary>
        ''' Controleer of er wijzigingen zijn
        ''' </summary>
        Public ReadOnly Property HasChanges() As Boolean
            Get
                ' Builds the full change list on every read.
                Return GetChanges().Count > 0
            End Get
        End Property

    End Class
End Namespace
