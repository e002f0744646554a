' Stand-in for the Telerik.Web.UI controls, which no registry serves: only the controls and members
' that the pages use, each doing its plain work. Full postbacks stand in for the AJAX ones.
Namespace Telerik.Web.UI

    ' The script manager that the page's pageLoad() is run by
    Public Class RadScriptManager
        Inherits ScriptManager
    End Class

    ' Holds code blocks outside the head's control tree, and renders them
    Public Class RadCodeBlock
        Inherits Control
    End Class

    Public Class RadAjaxPanel
        Inherits Panel
    End Class

    ' A drop-down list that code fills
    Public Class RadComboBox
        Inherits DropDownList
        Public Property Skin As String
        Public Property MaxHeight As Unit
        Public Property DropDownWidth As Unit
        Public Property NoWrap As Boolean
        Public Property Filter As String
        Public Property AllowCustomText As Boolean
        Public Property MarkFirstMatch As Boolean
    End Class

    Public Class RadTab
        Public Property Text As String
    End Class

    <ParseChildren(True)>
    Public Class RadTabStrip
        Inherits WebControl
        Public Property Orientation As String
        Public Property SelectedIndex As Integer
        Public Property MultiPageID As String
        Public Property Skin As String
        Public Property CausesValidation As Boolean
        Public ReadOnly Property Tabs As New List(Of RadTab)

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            For i = 0 To Tabs.Count - 1
                writer.AddAttribute(HtmlTextWriterAttribute.Class, If(i = SelectedIndex, "rtsSelected", "rtsTab"))
                writer.RenderBeginTag(HtmlTextWriterTag.Span)
                writer.WriteEncodedText(Tabs(i).Text)
                writer.RenderEndTag()
            Next
        End Sub
    End Class

    Public Class RadPageView
        Inherits Panel
    End Class

    ' Renders only its selected page view
    Public Class RadMultiPage
        Inherits Panel
        Public Property SelectedIndex As Integer

        Protected Overrides Sub RenderContents(writer As HtmlTextWriter)
            Controls.OfType(Of RadPageView)().ElementAtOrDefault(SelectedIndex)?.RenderControl(writer)
        End Sub
    End Class

    Public Class AjaxUpdatedControl
        Public Property ControlID As String
        Public Property UpdatePanelRenderMode As UpdatePanelRenderMode
    End Class

    Public Class AjaxSetting
        Public Property AjaxControlID As String
        Public ReadOnly Property UpdatedControls As New List(Of AjaxUpdatedControl)
    End Class

    ' Takes its AJAX settings; the controls they name post back in full
    <ParseChildren(True)>
    Public Class RadAjaxManager
        Inherits Control
        Public Property AsyncPostBackTimeout As Integer
        Public ReadOnly Property AjaxSettings As New List(Of AjaxSetting)
    End Class

    ' Takes its settings; the browser's own tooltips show the title attributes
    Public Class RadToolTipManager
        Inherits Control
        Public Property Skin As String
        Public Property AutoTooltipify As Boolean
        Public Property OffsetY As Integer
        Public Property AutoCloseDelay As Integer
        Public Property Position As String
    End Class

End Namespace
