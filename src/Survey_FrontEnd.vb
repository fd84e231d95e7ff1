' A SharePoint web part that hosts a user control and sets up Telerik AJAX on it. OnInit first
' makes sure the page has one RadAjaxManager, then forces the child controls to be built. Building
' them loads the user control, passes it the Country setting, and tells the manager to refresh
' "panel1" partially while showing the loading panel.
Imports System.ComponentModel
Imports System.Web.UI
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.WebControls
Imports System.Runtime.InteropServices
Imports Telerik.Web.UI

<ToolboxItem(False)> _
Public Class Survey_FrontEnd
    Inherits WebPart

    Private Const _ascxPath As String = "~/_CONTROLTEMPLATES/Market_Survey_Tool_2011/Survey_FrontEnd/Survey_FrontEndUserControl.ascx"
    ''' <summary>
    ''' Holds the Country value; it is copied into the user control only when the child controls are
    ''' created.
    ''' </summary>
    Private p_Country As String
    Private _ajaxManager As RadAjaxManager

    Public Sub New()

    End Sub

#Region "Additional Web Part Properties"
    <WebDisplayName("Country"), _
    WebDescription(""), _
    WebBrowsable(True), _
    [Category]("Settings"), _
    DefaultValue(""), _
    Personalizable(PersonalizationScope.Shared)> _
    Public Property Country() As String
        Get
            Return p_Country
        End Get

        Set(ByVal value As String)
            p_Country = value
        End Set
    End Property

#End Region

    Protected Overrides Sub CreateChildControls()

        ' The loaded control must be of type Survey_FrontEndUserControl, or DirectCast throws.
        Dim control As Survey_FrontEndUserControl = DirectCast(Page.LoadControl(_ascxPath), Survey_FrontEndUserControl)
        control.Country = p_Country
        Me.Controls.Add(control)


        Dim panel1 As Panel = TryCast(control.FindControl("panel1"), Panel)
        Dim loadingpanel1 As RadAjaxLoadingPanel = TryCast(control.FindControl("RadAjaxLoadingPanel1"), RadAjaxLoadingPanel)

        ' panel1 acts as both the trigger and the updated area, so its postbacks refresh only
        ' itself.
        AjaxManager.AjaxSettings.AddAjaxSetting(panel1, panel1, loadingpanel1)
        MyBase.CreateChildControls()

    End Sub

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        MyBase.RenderContents(writer)
    End Sub

    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        MyBase.OnInit(e)
        ' This must run before EnsureChildControls, because CreateChildControls adds AJAX settings
        ' to this manager.
        SetUpAjaxManagerOnPage()
        Me.EnsureChildControls()
    End Sub

    Protected Sub SetUpAjaxManagerOnPage()
        Dim currentManager As RadAjaxManager = RadAjaxManager.GetCurrent(Page)

        ' A manager is added only when the page has none, so two web parts on one page share one
        ' manager.
        If currentManager Is Nothing Then
            Page.Form.Controls.AddAt(0, AjaxManager)
            Page.Items.Add(GetType(RadAjaxManager), AjaxManager)
        End If
    End Sub


    Protected Overridable ReadOnly Property AjaxManager() As RadAjaxManager
        Get
            ' The manager is cached in a field, so the instance added to the form is the same one
            ' that gets the settings.
            If _ajaxManager Is Nothing Then
                _ajaxManager = RadAjaxManager.GetCurrent(Page)
                If _ajaxManager Is Nothing Then
                    _ajaxManager = New RadAjaxManager() With {.ID = "RadAjaxManager1"}
                End If
            End If
            Return _ajaxManager
        End Get
    End Property
End Class
