' Stand-in for Telerik's RadControls: the menu, combo box and tab strip. They render plain
' HTML; clicks post back with __doPostBack and raise their events on the server.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Friend Module Html
    ''' <summary>A link that posts back to the owner with the argument.</summary>
    Sub RenderLink(writer As HtmlTextWriter, owner As Control, argument As String, text As String, selected As Boolean)
        ' The href is a javascript: link that calls __doPostBack with the owner's UniqueID and the
        ' argument, so no client script of Telerik's runs in this stub.
        writer.AddAttribute(HtmlTextWriterAttribute.Href, owner.Page.ClientScript.GetPostBackClientHyperlink(owner, argument))
        If selected Then writer.AddAttribute(HtmlTextWriterAttribute.Class, "selected")
        writer.RenderBeginTag(HtmlTextWriterTag.A)
        writer.WriteEncodedText(text)
        writer.RenderEndTag()
    End Sub
End Module

Public Class RadMenuItem
    Inherits ControlItem

    Public Property Selected As Boolean
End Class

Public Class RadMenuEventArgs
    Inherits EventArgs

    Public ReadOnly Property Item As RadMenuItem

    Public Sub New(item As RadMenuItem)
        Me.Item = item
    End Sub
End Class

<ParseChildren(True)>
Public Class RadMenu
    Inherits WebControl
    Implements IPostBackEventHandler

    Public Event ItemClick(sender As Object, e As RadMenuEventArgs)

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Items As New ControlItemCollection(Of RadMenuItem)(Me)

    Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
        For Each item As RadMenuItem In Items
            RenderLink(writer, Me, item.Index.ToString(), item.Text, item.Selected)
        Next
    End Sub

    Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        RaiseEvent ItemClick(Me, New RadMenuEventArgs(Items(CInt(eventArgument))))
    End Sub
End Class

Public Class RadComboBoxItem
    Inherits ControlItem

    Public Sub New()
    End Sub

    Public Sub New(text As String, value As String)
        Me.Text = text
        Me.Value = value
    End Sub

    Public Property Selected As Boolean
        Get
            Dim combo As RadComboBox = TryCast(OwnerObject, RadComboBox)
            Return combo IsNot Nothing AndAlso combo.SelectedIndex = Index
        End Get
        Set(value As Boolean)
            Dim combo As RadComboBox = TryCast(OwnerObject, RadComboBox)
            If combo Is Nothing Then Return
            If value Then
                combo.SelectedIndex = Index
            ElseIf Selected Then
                combo.SelectedIndex = -1
            End If
        End Set
    End Property
End Class

''' <summary>A drop-down list. The selected index comes from the post; clearing the items clears it.</summary>
<ParseChildren(True)>
Public Class RadComboBox
    Inherits WebControl
    Implements IPostBackDataHandler

    Public Property Skin As String

    <PersistenceMode(PersistenceMode.InnerProperty)>
    Public ReadOnly Property Items As New ControlItemCollection(Of RadComboBoxItem)(Me)

    Public Sub New()
        AddHandler Items.Cleared, Sub() SelectedIndex = -1
    End Sub

    Public Property SelectedIndex As Integer
        Get
            Return CInt(If(ViewState("SelectedIndex"), -1))
        End Get
        Set(value As Integer)
            ViewState("SelectedIndex") = value
        End Set
    End Property

    ''' <summary>The selected item, else the first, as a drop-down list shows it.</summary>
    Public ReadOnly Property SelectedItem As RadComboBoxItem
        Get
            If SelectedIndex >= 0 AndAlso SelectedIndex < Items.Count Then Return Items(SelectedIndex)
            Return Items.FirstOrDefault()
        End Get
    End Property

    ''' <summary>
    ''' This stub renders a native select whose option values are item indexes, so the browser posts
    ''' the chosen index under UniqueID. Telerik's combo box renders its own markup around a hidden
    ''' input instead.
    ''' </summary>
    Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
        Get
            Return HtmlTextWriterTag.Select
        End Get
    End Property

    Protected Overrides Sub AddAttributesToRender(writer As HtmlTextWriter)
        writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
        MyBase.AddAttributesToRender(writer)
    End Sub

    Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
        For Each item As RadComboBoxItem In Items
            writer.AddAttribute(HtmlTextWriterAttribute.Value, item.Index.ToString())
            If item Is SelectedItem Then writer.AddAttribute(HtmlTextWriterAttribute.Selected, "selected")
            writer.RenderBeginTag(HtmlTextWriterTag.Option)
            writer.WriteEncodedText(item.Text)
            writer.RenderEndTag()
        Next
    End Sub

    Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
        Dim posted As Integer
        If Integer.TryParse(postCollection(postDataKey), posted) Then SelectedIndex = posted
        Return False
    End Function

    ''' <summary>
    ''' This stub declares no SelectedIndexChanged event and raises nothing when a posted selection
    ''' differs, although Telerik's combo box has that event.
    ''' </summary>
    Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
    End Sub
End Class

Public Class RadTab
    Inherits ControlItem

    Public Sub New(text As String, value As String)
        Me.Text = text
        Me.Value = value
    End Sub
End Class

Public Class RadTabStripEventArgs
    Inherits EventArgs

    Public ReadOnly Property Tab As RadTab

    Public Sub New(tab As RadTab)
        Me.Tab = tab
    End Sub
End Class

''' <summary>Tabs are rebuilt by the page; the selected index is kept in view state until the tabs are cleared.</summary>
<ParseChildren(True)>
Public Class RadTabStrip
    Inherits WebControl
    Implements IPostBackEventHandler

    Public Event TabClick(sender As Object, e As RadTabStripEventArgs)

    ''' <summary>
    ''' This stub does not keep the tabs in view state, unlike Telerik's tab strip, so the page must
    ''' add them again on every request before a click can be resolved by index.
    ''' </summary>
    Public ReadOnly Property Tabs As New ControlItemCollection(Of RadTab)(Me)

    Public Sub New()
        AddHandler Tabs.Cleared, Sub() SelectedIndex = -1
    End Sub

    Public Property SelectedIndex As Integer
        Get
            Return CInt(If(ViewState("SelectedIndex"), -1))
        End Get
        Set(value As Integer)
            ViewState("SelectedIndex") = value
        End Set
    End Property

    Public ReadOnly Property SelectedTab As RadTab
        Get
            Return If(SelectedIndex >= 0 AndAlso SelectedIndex < Tabs.Count, Tabs(SelectedIndex), Nothing)
        End Get
    End Property

    Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
        For Each tab As RadTab In Tabs
            RenderLink(writer, Me, tab.Index.ToString(), tab.Text, tab Is SelectedTab)
        Next
    End Sub

    Public Sub RaisePostBackEvent(eventArgument As String) Implements IPostBackEventHandler.RaisePostBackEvent
        SelectedIndex = CInt(eventArgument)
        RaiseEvent TabClick(Me, New RadTabStripEventArgs(SelectedTab))
    End Sub
End Class
