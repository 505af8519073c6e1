Option Strict On
Option Explicit On

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class crm_crmrequesttypes_aspx
    Inherits Global.CRM_CRMRequestTypes

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/CRM/CRMRequestTypes.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            Dim dependencies(7) As String
            dependencies(0) = "~/CRM/CRMRequestTypes.aspx"
            dependencies(1) = "~/CRM/CRMHome.master"
            dependencies(2) = "~/CRM/CRMHome.master.vb"
            dependencies(3) = "~/UIComponents/Alerts.ascx"
            dependencies(4) = "~/UIComponents/Alerts.ascx.vb"
            dependencies(5) = "~/UIComponents/ToolBar.ascx"
            dependencies(6) = "~/UIComponents/ToolBar.ascx.vb"
            dependencies(7) = "~/CRM/CRMRequestTypes.aspx.vb"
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

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent1(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <div class=""divNormalMessage"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As Global.System.Web.UI.UpdateProgress
        Dim ctrl As New Global.System.Web.UI.UpdateProgress()
        Me.divLoadMessage = ctrl
        ctrl.TemplateControl = Me
        ctrl.ProgressTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhdnSlno() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hdnSlno = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnSlno"
        ctrl.Value = ""
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnEditDisp() As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputButton()
        Me.btnEditDisp = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "btnEditDisp"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlinfodiv() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.infodiv = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "cssNoContent")
        ctrl.ID = "infodiv"
        ctrl.Visible = False
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "margin-top: 59px;")
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        No Data Found !" & vbCrLf & "                    "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlimbtnback() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As New Global.System.Web.UI.WebControls.ImageButton()
        Me.imbtnback = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "imbtnback"
        ctrl.ImageUrl = "~/CRM/img/MoveBack.png"
        ctrl.CssClass = "NewButton "
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "width: 21%;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCRMRqstDtls() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.CRMRqstDtls = ctrl
        ctrl.ID = "CRMRqstDtls"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "height: 450px; overflow: auto;")
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivBackground() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divBackground = ctrl
        ctrl.ID = "divBackground"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "BGDiv")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "display: none; height: 680px; margin-top: -48%;")
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivTitle() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divTitle = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "crmtitle CRMColor")
        ctrl.ID = "divTitle"
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                New Request Type" & vbCrLf & "                            "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtDesc() As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlTextArea()
        Me.txtDesc = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 90%;")
        ctrl.ID = "txtDesc"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText Mandatory")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("maxlength", "75")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidrequesttype() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlInputHidden()
        Me.hidrequesttype = ctrl
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidrequesttype"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As Global.System.Web.UI.WebControls.ListItem
        Dim item As New Global.System.Web.UI.WebControls.ListItem()
        item.Value = "Y"
        item.Text = "Yes"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As Global.System.Web.UI.WebControls.ListItem
        Dim item As New Global.System.Web.UI.WebControls.ListItem()
        item.Value = "N"
        item.Text = "No"
        Return item
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlcmbActive() As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlSelect()
        Me.cmbActive = ctrl
        ctrl.ID = "cmbActive"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "NewText")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 28%;")
        Dim yesItem As Global.System.Web.UI.WebControls.ListItem = Me.__BuildControl__control4()
        Dim noItem As Global.System.Web.UI.WebControls.ListItem
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(yesItem)
        noItem = Me.__BuildControl__control5()
        parser.AddParsedSubObject(noItem)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.btnSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnSave"
        ctrl.CssClass = "NewButton"
        ctrl.Text = " Save "
        ctrl.ToolTip = "Save"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "margin-right: 5px; width: 60px;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlbtClose() As Global.System.Web.UI.WebControls.Button
        Dim ctrl As New Global.System.Web.UI.WebControls.Button()
        Me.btClose = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btClose"
        ctrl.CssClass = "NewButton"
        ctrl.Text = "Close"
        ctrl.ToolTip = "Close"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("Style", "margin-right: 16%; width: 60px; cursor: pointer;")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlAddRqstTypeDiv() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.AddRqstTypeDiv = ctrl
        ctrl.ID = "AddRqstTypeDiv"
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("class", "LGShadow LGBorder EntryDiv")
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("style", "width: 44%; height: 150px; min-height: 35%; overflow-y: auto; margin-top: -27%; display: none")
        Dim titleDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim descArea As Global.System.Web.UI.HtmlControls.HtmlTextArea
        Dim requestTypeHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim activeSelect As Global.System.Web.UI.HtmlControls.HtmlSelect
        Dim saveButton As Global.System.Web.UI.WebControls.Button
        Dim closeButton As Global.System.Web.UI.WebControls.Button
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 424, True))
        titleDiv = Me.__BuildControldivTitle()
        parser.AddParsedSubObject(titleDiv)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(424, 480, True))
        descArea = Me.__BuildControltxtDesc()
        parser.AddParsedSubObject(descArea)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                              "))
        requestTypeHidden = Me.__BuildControlhidrequesttype()
        parser.AddParsedSubObject(requestTypeHidden)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(904, 322, True))
        activeSelect = Me.__BuildControlcmbActive()
        parser.AddParsedSubObject(activeSelect)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1226, 437, True))
        saveButton = Me.__BuildControlbtnSave()
        parser.AddParsedSubObject(saveButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))
        closeButton = Me.__BuildControlbtClose()
        parser.AddParsedSubObject(closeButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                    </tr>" & vbCrLf & vbCrLf & "                                </table>" & vbCrLf & "                            </div>" & vbCrLf & "                        "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControldivContent() As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim ctrl As New Global.System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divContent = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divContent"
        Dim slnoHidden As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim editButton As Global.System.Web.UI.HtmlControls.HtmlInputButton
        Dim infoDivCtrl As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim backButton As Global.System.Web.UI.WebControls.ImageButton
        Dim detailsDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim backgroundDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim addDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As Global.System.Web.UI.IParserAccessor = ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        slnoHidden = Me.__BuildControlhdnSlno()
        parser.AddParsedSubObject(slnoHidden)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        editButton = Me.__BuildControlbtnEditDisp()
        parser.AddParsedSubObject(editButton)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    "))
        infoDivCtrl = Me.__BuildControlinfodiv()
        parser.AddParsedSubObject(infoDivCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1663, 594, True))
        backButton = Me.__BuildControlimbtnback()
        parser.AddParsedSubObject(backButton)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2257, 647, True))
        detailsDiv = Me.__BuildControlCRMRqstDtls()
        parser.AddParsedSubObject(detailsDiv)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        backgroundDiv = Me.__BuildControldivBackground()
        parser.AddParsedSubObject(backgroundDiv)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                        "))
        addDiv = Me.__BuildControlAddRqstTypeDiv()
        parser.AddParsedSubObject(addDiv)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                    </div>" & vbCrLf & "                "))
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim contentDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            <div class="" LGShadow "" style=""margin-top: 20px; height: 525px; width: 100%;"">" & vbCrLf & "                "))
        contentDiv = Me.__BuildControldivContent()
        parser.AddParsedSubObject(contentDiv)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New Global.System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnEditDisp"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As Global.System.Web.UI.AsyncPostBackTrigger
        Dim trigger As New Global.System.Web.UI.AsyncPostBackTrigger()
        trigger.ControlID = "btnSave"
        trigger.EventName = "Click"
        Return trigger
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control6(ByVal __ctrl As Global.System.Web.UI.UpdatePanelTriggerCollection)
        Dim editTrigger As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control7()
        __ctrl.Add(editTrigger)
        Dim saveTrigger As Global.System.Web.UI.AsyncPostBackTrigger = Me.__BuildControl__control8()
        __ctrl.Add(saveTrigger)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel2() As Global.System.Web.UI.UpdatePanel
        Dim ctrl As New Global.System.Web.UI.UpdatePanel()
        Me.UpdatePanel2 = ctrl
        ctrl.TemplateControl = Me
        ctrl.ContentTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
        ctrl.ID = "UpdatePanel2"
        Me.__BuildControl__control6(ctrl.Triggers)
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlContent2(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim progress As Global.System.Web.UI.UpdateProgress
        Dim panel As Global.System.Web.UI.UpdatePanel
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2904, 1979, True))
        progress = Me.__BuildControldivLoadMessage()
        parser.AddParsedSubObject(progress)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "    "))
        panel = Me.__BuildControlUpdatePanel2()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As crm_crmrequesttypes_aspx)
        __ctrl.Title = ""
        __ctrl.MasterPageFile = "~/CRM/CRMHome.master"
        Me.InitializeCulture()
        Me.AddContentTemplate("head", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
        Me.AddContentTemplate("ContentPlaceHolder1", New Global.System.Web.UI.CompiledTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControlContent2)))
        Dim parser As Global.System.Web.UI.IParserAccessor = __ctrl
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf))
        parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & vbCrLf & vbCrLf))
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1178017292
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As Global.System.Web.HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
