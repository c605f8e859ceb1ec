' Stand-in for Telerik.Web.UI, whose controls no registry here serves: a small working replacement
' with only the members that the page and its compiled class call.
Namespace Telerik.Web.UI

  ' Renders the children that the page adds to it.
  Public Class RadCodeBlock
    Inherits Control
  End Class

  Public Class RadScriptManager
    Inherits ScriptManager
  End Class

  ' Renders nothing of its own; Alert shows a message in the browser when the response loads.
  Public Class RadAjaxManager
    Inherits Control
    Implements IAttributeAccessor

    Private ReadOnly Attributes As New Dictionary(Of String, String)

    Public Function GetAttribute(ByVal key As String) As String Implements IAttributeAccessor.GetAttribute
      Dim value As String = Nothing
      Attributes.TryGetValue(key, value)
      Return value
    End Function

    Public Sub SetAttribute(ByVal key As String, ByVal value As String) Implements IAttributeAccessor.SetAttribute
      Attributes(key) = value
    End Sub

    Public Sub Alert(ByVal message As String)
      ScriptManager.RegisterStartupScript(Page, GetType(RadAjaxManager), "Alert", "alert(" & HttpUtility.JavaScriptStringEncode(message, True) & ");", True)
    End Sub

  End Class

  Public Class RadAjaxPanel
    Inherits Panel
  End Class

  Public Enum SearchBoxFilter
    Contains
  End Enum

  ' A text box that lists the records of its data source whose DataTextField text holds the typed text.
  Public Class RadSearchBox
    Inherits WebControl

    ''' <summary>
    ''' Skin is stored and never read here; in Telerik it selects the control's visual skin.
    ''' </summary>
    Public Property Skin As String
    Public Property EnableDirectionDetection As Boolean
    Public Property MaxResultCount As Integer
    Public Property DataKeyNames As String()
    Public Property OnClientSearch As String
    Public ReadOnly Property DropDownSettings As New SearchBox.DropDownSettings
    Public Property DataSource As Object
    ''' <summary>
    ''' Filter is stored and never read: the script always matches a case-insensitive substring,
    ''' while Telerik's Filter chooses between Contains and StartsWith matching.
    ''' </summary>
    Public Property Filter As SearchBoxFilter
    Public Property DataTextField As String
    Public Property DataValueField As String

    ' Binds the data source itself: one template item a record.
    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
      MyBase.OnPreRender(e)
      Controls.Clear()
      If DataSource Is Nothing OrElse DropDownSettings.ItemTemplate Is Nothing Then Return
      Dim records As IEnumerable = If(TypeOf DataSource Is System.ComponentModel.IListSource, CType(DataSource, System.ComponentModel.IListSource).GetList(), CType(DataSource, IEnumerable))
      For Each record As Object In records
        Dim item As New SearchBox.DropDownItem With {.DataItem = record, .EnableViewState = False}
        DropDownSettings.ItemTemplate.InstantiateIn(item)
        Controls.Add(item)
        item.DataBind()
      Next
    End Sub

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
      writer.Write("<span style=""display:inline-block;position:relative;width:" & Width.ToString() & """>")
      writer.Write("<input type=""text"" id=""" & ClientID & """ autocomplete=""off"" style=""width:100%"" />")
      writer.Write("<div id=""" & ClientID & "_DropDown"" style=""display:none;position:absolute;z-index:1000;overflow:auto;background:#fff;border:1px solid #999;width:" &
                   DropDownSettings.Width.ToString() & ";height:" & DropDownSettings.Height.ToString() & """>")
      Dim serializer As New System.Web.Script.Serialization.JavaScriptSerializer()
      For Each item As SearchBox.DropDownItem In Controls
        Dim keys As New Dictionary(Of String, Object)
        For Each name As String In If(DataKeyNames, New String() {})
          keys(name) = DataBinder.Eval(item.DataItem, name)
        Next
        writer.Write("<div style=""display:none;cursor:pointer"" data-text=""" & HttpUtility.HtmlAttributeEncode(DataBinder.Eval(item.DataItem, DataTextField).ToString()) &
                     """ data-item=""" & HttpUtility.HtmlAttributeEncode(serializer.Serialize(keys)) & """>")
        item.RenderControl(writer)
        writer.Write("</div>")
      Next
      writer.Write("</div></span>")
      ' The OnClientSearch handler runs only when a listed item is clicked, with the input element
      ' as sender and only get_dataItem on its arguments; Telerik passes its client object and
      ' arguments that also offer get_text and get_value.
      writer.Write("<script type=""text/javascript"">(function () {" &
        "var box = document.getElementById('" & ClientID & "'), list = document.getElementById('" & ClientID & "_DropDown'), items = list.children;" &
        "box.oninput = function () { var text = box.value.toLowerCase(), shown = 0;" &
        "  for (var i = 0; i < items.length; i++) { var show = text !== '' && shown < " & MaxResultCount & " && items[i].getAttribute('data-text').toLowerCase().indexOf(text) >= 0;" &
        "    items[i].style.display = show ? '' : 'none'; if (show) shown++; }" &
        "  list.style.display = shown ? 'block' : 'none'; };" &
        "for (var i = 0; i < items.length; i++) items[i].onclick = function () { var dataItem = JSON.parse(this.getAttribute('data-item')); list.style.display = 'none';" &
        "  window[" & HttpUtility.JavaScriptStringEncode(OnClientSearch, True) & "](box, { get_dataItem: function () { return dataItem; } }); };" &
        "})();</script>")
    End Sub

  End Class

End Namespace

Namespace Telerik.Web.UI.SearchBox

  Public Class DropDownSettings
    Public Property ItemTemplate As ITemplate
    Public Property Height As Unit
    Public Property Width As Unit
  End Class

  ' The naming container of one record's template, holding the record as DataItem.
  Public Class DropDownItem
    Inherits Control
    Implements INamingContainer

    Public Property DataItem As Object
  End Class

End Namespace
