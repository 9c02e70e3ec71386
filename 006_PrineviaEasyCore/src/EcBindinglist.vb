' Extends BindingList with notifications that fire before items leave the list, so handlers can
' still read the item being removed. RemoveItem raises BeforeRemove with the index and the item.
' ClearItems raises only BeforeClear, because clearing does not go through RemoveItem, so handlers
' that track single items must also listen to BeforeClear.
Imports System.ComponentModel

Public Class EcBindinglist(Of T)
  Inherits BindingList(Of T)

  Public Event BeforeRemove(sender As Object, e As EcListChangedEventArgs)
  Public Event ItemAddedEx(sender As Object, item As T)
  Public Event BeforeClear(sender As Object)

  Public Class EcListChangedEventArgs
    Inherits System.ComponentModel.ListChangedEventArgs

    Public Property Item As T

#Region "Constructors"
    Public Sub New(listChangedType As ListChangedType, newIndex As Integer)
      MyBase.New(listChangedType, newIndex)
    End Sub
    Public Sub New(listChangedType As ListChangedType, newIndex As Integer, oldIndex As Integer)
      MyBase.New(listChangedType, newIndex, oldIndex)
    End Sub
    Public Sub New(listChangedType As ListChangedType, newIndex As Integer, propDesc As PropertyDescriptor)
      MyBase.New(listChangedType, newIndex, propDesc)
    End Sub
    Public Sub New(listChangedType As ListChangedType, propDesc As PropertyDescriptor)
      MyBase.New(listChangedType, propDesc)
    End Sub
    ''' <summary>
    ''' Only this constructor sets Item; the other constructors leave it at its default.
    ''' </summary>
    Public Sub New(listChangedType As ListChangedType, newIndex As Integer, item As T)
      MyBase.New(listChangedType, newIndex)
      Me.Item = item
    End Sub
#End Region

  End Class

  Protected Overrides Sub RemoveItem(index As Integer)
    RaiseEvent BeforeRemove(Me, New EcListChangedEventArgs(ListChangedType.ItemDeleted, index, Me.Item(index)))
    MyBase.RemoveItem(index)
  End Sub

  Protected Overrides Sub ClearItems()
    RaiseEvent BeforeClear(Me)
    MyBase.ClearItems()
  End Sub

End Class
