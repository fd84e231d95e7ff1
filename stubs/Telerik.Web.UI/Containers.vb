' Stand-in for Telerik's RadControls: the AJAX manager, the script manager and the layout
' containers. Postbacks stay full page posts; containers render their children in a div.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class RadAjaxManager
    Inherits Control

    Public ReadOnly Property AjaxSettings As New AjaxSettingsCollection()

    ''' <summary>The manager stored in the page's items under its type, else Nothing.</summary>
    Public Shared Function GetCurrent(page As Page) As RadAjaxManager
        Return TryCast(page.Items(GetType(RadAjaxManager)), RadAjaxManager)
    End Function
End Class

''' <summary>Records which control updates which, and with which loading panel.</summary>
Public Class AjaxSettingsCollection
    Inherits List(Of Control())

    Public Sub AddAjaxSetting(ajaxified As Control, updated As Control, loadingPanel As RadAjaxLoadingPanel)
        Add(New Control() {ajaxified, updated, loadingPanel})
    End Sub
End Class

Public Class RadScriptManager
    Inherits ScriptManager
End Class

Public Class RadAjaxLoadingPanel
    Inherits Panel
End Class

Public Class RadMultiPage
    Inherits Panel
End Class

Public Class RadPageView
    Inherits Panel
End Class

Public Class RadSplitter
    Inherits Panel
End Class

Public Class RadPane
    Inherits Panel
End Class

Public Class RadSplitBar
    Inherits Panel
End Class

Public Class RadTextBox
    Inherits TextBox

    Public Property Skin As String
End Class

Public Class RadButton
    Inherits Button
End Class
