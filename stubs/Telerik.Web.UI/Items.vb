' Stand-in for Telerik's RadControls: the item base and item collection shared by the menu,
' combo box, tab strip and panel bar stand-ins.
Imports System.Collections.ObjectModel

Public MustInherit Class ControlItem
    Public Property Text As String = ""
    Public Property Value As String = ""
    Friend Collection As IList
    Friend OwnerObject As Object

    ''' <summary>Position in the collection that holds the item, -1 when it is in none.</summary>
    Public ReadOnly Property Index As Integer
        Get
            Return If(Collection Is Nothing, -1, Collection.IndexOf(Me))
        End Get
    End Property
End Class

Public Class ControlItemCollection(Of T As ControlItem)
    Inherits Collection(Of T)

    Private ReadOnly _owner As Object

    ''' <summary>Raised when the items are cleared, so the owner drops its selection with them.</summary>
    Friend Event Cleared()

    Public Sub New(owner As Object)
        _owner = owner
    End Sub

    Protected Overrides Sub InsertItem(index As Integer, item As T)
        item.Collection = Me
        item.OwnerObject = _owner
        MyBase.InsertItem(index, item)
    End Sub

    Protected Overrides Sub ClearItems()
        For Each item As T In Me
            item.Collection = Nothing
            item.OwnerObject = Nothing
        Next
        MyBase.ClearItems()
        RaiseEvent Cleared()
    End Sub

    Public Function FindItemByText(text As String) As T
        Return Me.FirstOrDefault(Function(i) i.Text = text)
    End Function

    Public Function FindItemByValue(value As String) As T
        Return Me.FirstOrDefault(Function(i) i.Value = value)
    End Function
End Class
