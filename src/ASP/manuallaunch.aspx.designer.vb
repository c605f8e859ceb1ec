Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class remotesessionlauncher_manuallaunch_aspx
    Inherits Global.remotesessionlauncher_manuallaunch
    Implements Global.System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __fileDependencies As Object

    Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/remotesessionlauncher/manuallaunch.aspx"
        If Not __initialized Then
            Dim dependencies(1) As String
            dependencies(0) = "~/remotesessionlauncher/manuallaunch.aspx"
            dependencies(1) = "~/remotesessionlauncher/manuallaunch.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        Me.Server.ScriptTimeout = 30000000
    End Sub

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 243, 68, True})
        Return __ctrl
    End Function

    Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
        Dim helperType As Type = Type.GetType("Microsoft.WebTools.BrowserLink.Runtime.WebForms.TraceHelpers, Microsoft.WebTools.BrowserLink.Tracing, Version=16.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
        If helperType IsNot Nothing Then
            Return helperType.GetMethod(helperName)
        Else
            Return Nothing
        End If
    End Function

    Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
        If __PageInspector_SetTraceDataMethod IsNot Nothing Then
            __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlLink
        Dim __ctrl As HtmlLink = New HtmlLink()
        __ctrl.Href = "~/App_Themes/stylesheet-8000.css"
        CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 347, 81, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-3.4.1.min.js""></script>" & vbCrLf &
            "<script type=""text/javascript"" src=""/App_JScript/cs_library-8692.min.js""></script>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 428, 171, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlTitle
        Dim __ctrl As HtmlTitle = New HtmlTitle()
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 599, 15, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllitHead() As Literal
        Dim __ctrl As Literal = New Literal()
        Me.litHead = __ctrl
        __ctrl.ID = "litHead"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 616, 43, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<style type=""text/css"">" & vbCrLf &
            "    html,body,form " & vbCrLf &
            "    { " & vbCrLf &
            "    /* We need to change the autoflow here compare to stylesheet-7000.css as we are using a table to wrap all content so the Password Strength image will scroll with the page. " & vbCrLf &
            "        To ensure the image scrolls we need 'position: absolute' on the wrapping table */" & vbCrLf &
            "    overflow: auto; " & vbCrLf &
            "    padding: 0;" & vbCrLf &
            "    margin: 0;" & vbCrLf &
            "    height: 100%; " & vbCrLf &
            "} " & vbCrLf &
            "</style>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 659, 414, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<script type=""text/javascript"">" & vbCrLf &
            vbCrLf &
            "    //This code is used to provide a reference to the radwindow ""wrapper""" & vbCrLf &
            "    function GetRadWindow() {" & vbCrLf &
            "        var oWindow = null;" & vbCrLf &
            "        if (window.radWindow) oWindow = window.radWindow; //Will work in Moz in all cases, including clasic dialog" & vbCrLf &
            "        else if (window.frameElement.radWindow) oWindow = window.frameElement.radWindow; //IE (and Moz as well)" & vbCrLf &
            "        return oWindow;" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    function Close_Window() {" & vbCrLf &
            vbCrLf &
            "        var oWindow = GetRadWindow();" & vbCrLf &
            "        oWindow.close(""Confirmed"");" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    function Close_WebWindow() {" & vbCrLf &
            vbCrLf &
            "        var oWindow = GetRadWindow();" & vbCrLf &
            "        oWindow.close(""ManualLaunchClosed"");" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    function openConnection(URL, w, h, top, left) {" & vbCrLf &
            "        var target = window.open(URL, target, 'toolbar=no,status=no,location=no,menubar=no,scrollbars=no,resizable=no,width=' + w + ', height=' + h + ', top=' + top + ', left=' + left);" & vbCrLf &
            "       " & vbCrLf &
            "        //Need a small delay to give the window time to open" & vbCrLf &
            "        setTimeout(function () {" & vbCrLf &
            "            target.close();" & vbCrLf &
            "            Close_Window();" & vbCrLf &
            "        }, 500);" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "    function ProcessLaunch() {" & vbCrLf &
            "        window.location.href = document.getElementById('LaunchButton').href; //.click() doesn't work in Firefox and Chrome, so had to replace with this" & vbCrLf &
            "    }" & vbCrLf &
            vbCrLf &
            "     function OnClientSearch(sender, args) {" & vbCrLf &
            "            //Set the hidden field value so we can retrieve it in code behind" & vbCrLf &
            "            $('#PasswordListID').val(args.get_dataItem().PasswordListID);" & vbCrLf &
            "            $('#PasswordID').val(args.get_dataItem().PasswordID);" & vbCrLf &
            "            $('#TreePathUserName').val(args.get_dataItem().TreePathUserName);" & vbCrLf &
            "            window.location.href = document.getElementById('LaunchButton').href;" & vbCrLf &
            "     }" & vbCrLf &
            "         " & vbCrLf &
            "</script>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1129, 1765, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
        Dim __ctrl As Telerik.Web.UI.RadCodeBlock = New Telerik.Web.UI.RadCodeBlock()
        Me.RadCodeBlock1 = __ctrl
        __ctrl.ID = "RadCodeBlock1"
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control7()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 1073, 1844, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlHead1() As HtmlHead
        Dim __ctrl As HtmlHead = New HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim __ctrl1 As HtmlLink = Me.__BuildControl__control3()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As LiteralControl = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As HtmlTitle = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Literal = Me.__BuildControllitHead()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As LiteralControl = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As Telerik.Web.UI.RadCodeBlock = Me.__BuildControlRadCodeBlock1()
        __parser.AddParsedSubObject(__ctrl6)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 311, 2615, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2926, 14, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2972, 2, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
        Dim __ctrl As Telerik.Web.UI.RadScriptManager = New Telerik.Web.UI.RadScriptManager()
        Me.RadScriptManager1 = __ctrl
        __ctrl.ID = "RadScriptManager1"
        __ctrl.AsyncPostBackTimeout = 3600
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2974, 119, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control10() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3093, 6, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
        Dim __ctrl As Telerik.Web.UI.RadAjaxManager = New Telerik.Web.UI.RadAjaxManager()
        Me.RadAjaxManager1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadAjaxManager1"
        CType(__ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3099, 172, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control11() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3271, 72, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf &
            "     <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf &
            "    <div class=""title"">")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3416, 177, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage2() As Image
        Dim __ctrl As Image = New Image()
        Me.Image2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image2"
        __ctrl.ImageUrl = "~/images/black-credentials-16.png"
        __ctrl.ImageAlign = ImageAlign.NotSet
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-bottom: -2px;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3593, 134, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl("&nbsp;Remote Session Launch</div> " & vbCrLf &
            "    <div class=""line"" style=""width: 250px;""></div>  " & vbCrLf &
            "        <div style=""padding: 10px; padding-top: 10px;"">" & vbCrLf &
            vbCrLf &
            "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3727, 161, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDescriptionLabal() As Label
        Dim __ctrl As Label = New Label()
        Me.DescriptionLabal = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "DescriptionLabal"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3888, 60, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "            <br /><br />            " & vbCrLf &
            "            <strong>Search Credentials</strong>:<br />" & vbCrLf &
            "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3948, 108, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4163, 22, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As DataBoundLiteralControl
        Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(4, 3)
        __ctrl.TemplateControl = Me
        __ctrl.SetStaticString(0, vbCrLf & "                            <img src=""/images/lookupimages/")
        __ctrl.SetStaticString(1, """ alt="""" style=""float:left;"" />&nbsp;" & vbCrLf & "                            ")
        __ctrl.SetStaticString(2, "&nbsp;(&nbsp;")
        __ctrl.SetStaticString(3, " &nbsp;)" & vbCrLf & "                    ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control22
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4513, 382, False})
        Return __ctrl
    End Function

    Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As Global.System.EventArgs)
        Dim Container As Telerik.Web.UI.SearchBox.DropDownItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        Container = CType(target.BindingContainer, Telerik.Web.UI.SearchBox.DropDownItem)
        target.SetDataBoundString(0, Global.System.Convert.ToString(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "ImageFileName")), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Global.System.Convert.ToString(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "TreePathUserName")), Global.System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Global.System.Convert.ToString(HttpUtility.HtmlEncode(DataBinder.Eval(Container.DataItem, "Title")), Global.System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control21(ByVal __ctrl As Control)
        Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control22()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control20(ByVal __ctrl As Telerik.Web.UI.SearchBox.DropDownSettings)
        __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
        __ctrl.Height = New Unit(150.0R, UnitType.Pixel)
        __ctrl.Width = New Unit(450.0R, UnitType.Pixel)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRadSearchBox1() As Telerik.Web.UI.RadSearchBox
        Dim __ctrl As Telerik.Web.UI.RadSearchBox = New Telerik.Web.UI.RadSearchBox()
        Me.RadSearchBox1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RadSearchBox1"
        __ctrl.Width = New Unit(465.0R, UnitType.Pixel)
        __ctrl.Skin = "Metro"
        __ctrl.MaxResultCount = 20
        __ctrl.DataKeyNames = New String() {"PasswordListID", "PasswordID", "TreePathUserName"}
        __ctrl.EnableDirectionDetection = True
        __ctrl.OnClientSearch = "OnClientSearch"
        Me.__BuildControl__control20(__ctrl.DropDownSettings)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4185, 837, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control23() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5022, 18, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlTableCell
        Dim __ctrl As HtmlTableCell = New HtmlTableCell("td")
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "height: 25px;")
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control19()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Telerik.Web.UI.RadSearchBox = Me.__BuildControlRadSearchBox1()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control23()
        __parser.AddParsedSubObject(__ctrl3)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4137, 908, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As HtmlTableCellCollection)
        Dim __ctrl1 As HtmlTableCell = Me.__BuildControl__control18()
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As HtmlTableRow
        Dim __ctrl As HtmlTableRow = New HtmlTableRow()
        Me.__BuildControl__control17(__ctrl.Cells)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4115, 949, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal __ctrl As HtmlTableRowCollection)
        Dim __ctrl1 As HtmlTableRow = Me.__BuildControl__control16()
        __ctrl.Add(__ctrl1)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLinkPasswordTable() As HtmlTable
        Dim __ctrl As HtmlTable = New HtmlTable()
        Me.LinkPasswordTable = __ctrl
        __ctrl.ID = "LinkPasswordTable"
        Me.__BuildControl__control15(__ctrl.Rows)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 4056, 1030, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control24() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & vbCrLf & "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5086, 16, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control25() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                <br />" & vbCrLf &
            "                <strong>Provide a Reason</strong>:<br />" & vbCrLf &
            "                ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5157, 100, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlReason() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.Reason = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Reason"
        __ctrl.Width = New Unit(465.0R, UnitType.Pixel)
        __ctrl.TextMode = TextBoxMode.SingleLine
        __ctrl.MaxLength = 100
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5257, 104, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control26() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                <br />" & vbCrLf &
            "                This is required due to a configured setting on this record's Password List." & vbCrLf &
            vbCrLf &
            "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5361, 134, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlProvideReason() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.ProvideReason = __ctrl
        __ctrl.ID = "ProvideReason"
        __ctrl.Visible = False
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control25()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As TextBox = Me.__BuildControlReason()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control26()
        __parser.AddParsedSubObject(__ctrl3)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5102, 399, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control27() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl("     " & vbCrLf &
            vbCrLf &
            "            <br />" & vbCrLf &
            "            " & vbCrLf &
            "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5501, 55, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control28() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                <strong>Manual Credentials</strong>:<br />" & vbCrLf &
            "                <table>" & vbCrLf &
            "                <tr>" & vbCrLf &
            "                    <td style=""height: 25px; width: 90px;"">")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5614, 168, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel4() As Label
        Dim __ctrl As Label = New Label()
        Me.Label4 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label4"
        __ctrl.Text = "UserName"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5782, 66, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control29() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    </td>" & vbCrLf &
            "                    <td style=""height: 25px;"">" & vbCrLf &
            "                        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5848, 101, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUserName() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.UserName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "UserName"
        __ctrl.Width = New Unit(370.0R, UnitType.Pixel)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5949, 68, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control30() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    </td>" & vbCrLf &
            "                </tr>" & vbCrLf &
            "                    <tr>" & vbCrLf &
            "                    <td style=""height: 25px; width: 90px;"">")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6017, 137, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim __ctrl As Label = New Label()
        Me.Label1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Label1"
        __ctrl.Text = "Password"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6154, 66, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control31() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    </td>" & vbCrLf &
            "                    <td style=""height: 25px;"">" & vbCrLf &
            "                        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6220, 101, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPassword() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.Password = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Password"
        __ctrl.Width = New Unit(370.0R, UnitType.Pixel)
        __ctrl.TextMode = TextBoxMode.Password
        __ctrl.AutoCompleteType = AutoCompleteType.Disabled
        CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        CType(__ctrl, IAttributeAccessor).SetAttribute("onkeydown", "if (event.keyCode == 13) { ProcessLaunch(); return false; }")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6321, 207, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control32() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "                    </td>" & vbCrLf &
            "                </tr>" & vbCrLf &
            "                </table>" & vbCrLf &
            "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6528, 90, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlManualCredentials() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.ManualCredentials = __ctrl
        __ctrl.ID = "ManualCredentials"
        __ctrl.Visible = True
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control28()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Label = Me.__BuildControlLabel4()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control29()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As TextBox = Me.__BuildControlUserName()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As LiteralControl = Me.__BuildControl__control30()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As Label = Me.__BuildControlLabel1()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As LiteralControl = Me.__BuildControl__control31()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As TextBox = Me.__BuildControlPassword()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As LiteralControl = Me.__BuildControl__control32()
        __parser.AddParsedSubObject(__ctrl9)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 5556, 1068, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control33() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "            " & vbCrLf &
            "        </div>" & vbCrLf &
            "          " & vbCrLf &
            "     </div>" & vbCrLf &
            "            </div>" & vbCrLf &
            "     <div id=""popupFooter"" class=""popupFooter"">" & vbCrLf &
            "         ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6624, 135, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control34() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "            ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6869, 14, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlImage3() As Image
        Dim __ctrl As Image = New Image()
        Me.Image3 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "Image3"
        __ctrl.ImageUrl = "~/images/red-info-16.png"
        __ctrl.ImageAlign = ImageAlign.AbsBottom
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6883, 99, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control35() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(" The selected Credential are checked out to another user. " & vbCrLf & "        ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6982, 68, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCredentialsCheckedOutAlert() As HtmlGenericControl
        Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.CredentialsCheckedOutAlert = __ctrl
        __ctrl.ID = "CredentialsCheckedOutAlert"
        __ctrl.Visible = False
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "float: left; padding-left: 10px;")
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control34()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Image = Me.__BuildControlImage3()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control35()
        __parser.AddParsedSubObject(__ctrl3)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 6759, 298, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control36() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "         ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7057, 11, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlLaunchButton() As LinkButton
        Dim __ctrl As LinkButton = New LinkButton()
        Me.LaunchButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LaunchButton"
        __ctrl.Text = "Launch"
        __ctrl.CssClass = "stLink2"
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7068, 84, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control37() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbTab & vbCrLf & "         ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7152, 12, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCloseButton() As LinkButton
        Dim __ctrl As LinkButton = New LinkButton()
        Me.CloseButton = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "CloseButton"
        __ctrl.Text = "Close"
        __ctrl.CssClass = "stLink2"
        __ctrl.OnClientClick = "Close_Window();"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 30px;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7164, 142, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control38() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    </div> " & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7306, 19, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
        Dim __ctrl As Telerik.Web.UI.RadAjaxPanel = New Telerik.Web.UI.RadAjaxPanel()
        Me.MainPanel = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "MainPanel"
        __ctrl.CssClass = "mainPanel"
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control12()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Image = Me.__BuildControlImage2()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control13()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Label = Me.__BuildControlDescriptionLabal()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As LiteralControl = Me.__BuildControl__control14()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As HtmlTable = Me.__BuildControlLinkPasswordTable()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As LiteralControl = Me.__BuildControl__control24()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As HtmlGenericControl = Me.__BuildControlProvideReason()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As LiteralControl = Me.__BuildControl__control27()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As HtmlGenericControl = Me.__BuildControlManualCredentials()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As LiteralControl = Me.__BuildControl__control33()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As HtmlGenericControl = Me.__BuildControlCredentialsCheckedOutAlert()
        __parser.AddParsedSubObject(__ctrl12)
        Dim __ctrl13 As LiteralControl = Me.__BuildControl__control36()
        __parser.AddParsedSubObject(__ctrl13)
        Dim __ctrl14 As LinkButton = Me.__BuildControlLaunchButton()
        __parser.AddParsedSubObject(__ctrl14)
        Dim __ctrl15 As LiteralControl = Me.__BuildControl__control37()
        __parser.AddParsedSubObject(__ctrl15)
        Dim __ctrl16 As LinkButton = Me.__BuildControlCloseButton()
        __parser.AddParsedSubObject(__ctrl16)
        Dim __ctrl17 As LiteralControl = Me.__BuildControl__control38()
        __parser.AddParsedSubObject(__ctrl17)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 3343, 4005, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control39() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    </div>" & vbCrLf & vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7348, 20, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlRemoteSessionAPIKey() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.RemoteSessionAPIKey = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "RemoteSessionAPIKey"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7368, 90, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control40() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7458, 6, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPasswordListID() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.PasswordListID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "PasswordListID"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7464, 85, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control41() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7549, 6, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPasswordID() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.PasswordID = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "PasswordID"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7555, 81, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control42() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "    ")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7636, 6, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTreePathUserName() As TextBox
        Dim __ctrl As TextBox = New TextBox()
        Me.TreePathUserName = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "TreePathUserName"
        CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7642, 87, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control43() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7729, 2, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control9()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As Telerik.Web.UI.RadScriptManager = Me.__BuildControlRadScriptManager1()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control10()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As Telerik.Web.UI.RadAjaxManager = Me.__BuildControlRadAjaxManager1()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As LiteralControl = Me.__BuildControl__control11()
        __parser.AddParsedSubObject(__ctrl5)
        Dim __ctrl6 As Telerik.Web.UI.RadAjaxPanel = Me.__BuildControlMainPanel()
        __parser.AddParsedSubObject(__ctrl6)
        Dim __ctrl7 As LiteralControl = Me.__BuildControl__control39()
        __parser.AddParsedSubObject(__ctrl7)
        Dim __ctrl8 As TextBox = Me.__BuildControlRemoteSessionAPIKey()
        __parser.AddParsedSubObject(__ctrl8)
        Dim __ctrl9 As LiteralControl = Me.__BuildControl__control40()
        __parser.AddParsedSubObject(__ctrl9)
        Dim __ctrl10 As TextBox = Me.__BuildControlPasswordListID()
        __parser.AddParsedSubObject(__ctrl10)
        Dim __ctrl11 As LiteralControl = Me.__BuildControl__control41()
        __parser.AddParsedSubObject(__ctrl11)
        Dim __ctrl12 As TextBox = Me.__BuildControlPasswordID()
        __parser.AddParsedSubObject(__ctrl12)
        Dim __ctrl13 As LiteralControl = Me.__BuildControl__control42()
        __parser.AddParsedSubObject(__ctrl13)
        Dim __ctrl14 As TextBox = Me.__BuildControlTreePathUserName()
        __parser.AddParsedSubObject(__ctrl14)
        Dim __ctrl15 As LiteralControl = Me.__BuildControl__control43()
        __parser.AddParsedSubObject(__ctrl15)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 2940, 4798, False})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control44() As LiteralControl
        Dim __ctrl As LiteralControl = New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        Me.__PageInspector_SetTraceData(New Object() {__ctrl, Nothing, 7738, 20, True})
        Return __ctrl
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As remotesessionlauncher_manuallaunch_aspx)
        __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
        Me.InitializeCulture()
        Dim __ctrl1 As LiteralControl = Me.__BuildControl__control2()
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(__ctrl1)
        Dim __ctrl2 As HtmlHead = Me.__BuildControlHead1()
        __parser.AddParsedSubObject(__ctrl2)
        Dim __ctrl3 As LiteralControl = Me.__BuildControl__control8()
        __parser.AddParsedSubObject(__ctrl3)
        Dim __ctrl4 As HtmlForm = Me.__BuildControlform1()
        __parser.AddParsedSubObject(__ctrl4)
        Dim __ctrl5 As LiteralControl = Me.__BuildControl__control44()
        __parser.AddParsedSubObject(__ctrl5)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.ValidateRequestMode = ValidateRequestMode.Disabled
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return -1080584520
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
