' Stand-in for Telerik's RadPanelBar: a tree of items rendered as nested lists. The tree, its
' selection (one item in the whole bar) and expansion are kept in view state; a click selects
' the item, then raises ItemClick.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class RadPanelItem
    Inherits ControlItem

    Public ReadOnly Property Items As RadPanelItemCollection
    Public Property Expanded As Boolean

    Public Sub New()
        Items = New RadPanelItemCollection(Me)
    End Sub

    Public Sub New(text As String)
        Me.New()
        Me.Text = text
    End Sub

    ''' <summary>The bar for a top item, the parent item below.</summary>
    Public ReadOnly Property Owner As Object
        Get
            Return OwnerObject
        End Get
    End Property

    Public ReadOnly Property Parent As Object
        Get
            Return OwnerObject
        End Get
    End Property

    Friend ReadOnly Property Bar As RadPanelBar
        Get
            Dim item As RadPanelItem = TryCast(OwnerObject, RadPanelItem)
            Return If(item Is Nothing, TryCast(OwnerObject, RadPanelBar), item.Bar)
        End Get
    End Property

    ''' <summary>The indexes from the bar down to this item, e.g. "2:0".</summary>
    Friend ReadOnly Property Path As String
        Get
            Dim item As RadPanelItem = TryCast(OwnerObject, RadPanelItem)
            Return If(item Is Nothing, "", item.Path & ":") & Index
        End Get
    End Property

    Public Property Selected As Boolean
        Get
            Return Bar IsNot Nothing AndAlso Bar.SelectedItem Is Me
        End Get
        Set(value As Boolean)
            If value AndAlso Bar IsNot Nothing Then
                Bar.Selection = Me
            ElseIf Selected Then
                Bar.Selection = Nothing
            End If
        End Set
    End Property
End Class

Public Class RadPanelItemCollection
    Inherits ControlItemCollection(Of RadPanelItem)

    Public Sub New(owner As Object)
        MyBase.New(owner)
    End Sub

    Public Overloads Function FindItemByValue(value As String, recursive As Boolean) As RadPanelItem
        For Each item As RadPanelItem In Me
            If item.Value = value Then Return item
            Dim found As RadPanelItem = If(recursive, item.Items.FindItemByValue(value, True), Nothing)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Class

Public Class RadPanelBarEventArgs
    Inherits EventArgs

    Public ReadOnly Property Item As RadPanelItem

    Public Sub New(item As RadPanelItem)
        Me.Item = item
    End Sub
End Class

<ParseChildren(True)>
Public Class RadPanelBar
    Inherits WebControl
    Implements IPostBackEventHandler

    Public Event ItemClick(sender As Object, e As RadPanelBarEventArgs)

    Public ReadOnly Property Items As New RadPanelItemCollection(Me)
    Friend Selection As RadPanelItem

    Public ReadOnly Property SelectedItem As RadPanelItem
        Get
            Return If(Selection IsNot Nothing AndAlso Selection.Bar Is Me, Selection, Nothing)
        End Get
    End Property

    Private Function FindByPath(path As String) As RadPanelItem
        Dim item As RadPanelItem = Nothing
        Dim level As RadPanelItemCollection = Items
        For Each index As String In path.Split(":"c)
            item = level(CInt(index))
            level = item.Items
        Next
        Return item
    End Function

    ''' <summary>
    ''' A click only selects the item and raises ItemClick. Expanded is left as it was, whereas
    ''' Telerik's panel bar expands or collapses a clicked item in the browser.
    ''' </summary>
    Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        Dim item As RadPanelItem = FindByPath(eventArgument)
        item.Selected = True
        RaiseEvent ItemClick(Me, New RadPanelBarEventArgs(item))
    End Sub

    Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
        Get
            Return HtmlTextWriterTag.Ul
        End Get
    End Property

    Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
        RenderItems(writer, Items)
    End Sub

    Private Sub RenderItems(writer As HtmlTextWriter, level As RadPanelItemCollection)
        For Each item As RadPanelItem In level
            If item.Expanded Then writer.AddAttribute(HtmlTextWriterAttribute.Class, "expanded")
            writer.RenderBeginTag(HtmlTextWriterTag.Li)
            RenderLink(writer, Me, item.Path, item.Text, item.Selected)
            If item.Items.Count > 0 Then
                writer.RenderBeginTag(HtmlTextWriterTag.Ul)
                RenderItems(writer, item.Items)
                writer.RenderEndTag()
            End If
            writer.RenderEndTag()
        Next
    End Sub

    Protected Overrides Function SaveViewState() As Object
        Return New Object() {MyBase.SaveViewState(), SaveItems(Items), SelectedItem?.Path}
    End Function

    Private Shared Function SaveItems(level As RadPanelItemCollection) As Object()
        Return level.Select(Function(i) CObj(New Object() {i.Text, i.Value, i.Expanded, SaveItems(i.Items)})).ToArray()
    End Function

    Protected Overrides Sub LoadViewState(savedState As Object)
        Dim state As Object() = CType(savedState, Object())
        MyBase.LoadViewState(state(0))
        LoadItems(Items, CType(state(1), Object()))
        If state(2) IsNot Nothing Then FindByPath(CStr(state(2))).Selected = True
    End Sub

    Private Shared Sub LoadItems(level As RadPanelItemCollection, saved As Object())
        level.Clear()
        For Each entry As Object() In saved
            Dim item As New RadPanelItem(CStr(entry(0))) With {.Value = CStr(entry(1)), .Expanded = CBool(entry(2))}
            level.Add(item)
            LoadItems(item.Items, CType(entry(3), Object()))
        Next
    End Sub
End Class
