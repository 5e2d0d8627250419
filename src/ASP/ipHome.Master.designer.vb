Option Strict On
Option Explicit On

Imports System
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
<CompilerGlobalScope()>
Public Class ip_iphome_master
    Inherits Global.IP_IPHome

    Private __Template_Masterhead As ITemplate
    Private __Template_DoctorContentPlaceHolder As ITemplate
    Private Shared __initialized As Boolean
    Private Shared __stringResource As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/IP/IPHome.master"
        If Not ip_iphome_master.__initialized Then
            ip_iphome_master.__stringResource = Me.ReadStringResource()
            ip_iphome_master.__initialized = True
        End If
        Me.ContentPlaceHolders.Add("masterhead")
        Me.ContentPlaceHolders.Add("doctorcontentplaceholder")
    End Sub

    '''<summary>
    '''Template_Masterhead property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    <TemplateContainer(GetType(MasterPage))>
    <TemplateInstanceAttribute(TemplateInstance.Single)>
    Public Overridable Property Template_Masterhead() As ITemplate
        Get
            Return Me.__Template_Masterhead
        End Get
        Set(ByVal value As ITemplate)
            Me.__Template_Masterhead = value
        End Set
    End Property

    '''<summary>
    '''Template_DoctorContentPlaceHolder property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    <TemplateContainer(GetType(MasterPage))>
    <TemplateInstanceAttribute(TemplateInstance.Single)>
    Public Overridable Property Template_DoctorContentPlaceHolder() As ITemplate
        Get
            Return Me.__Template_DoctorContentPlaceHolder
        End Get
        Set(ByVal value As ITemplate)
            Me.__Template_DoctorContentPlaceHolder = value
        End Set
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControlMasterhead() As ContentPlaceHolder
        Dim ctrl As ContentPlaceHolder = New ContentPlaceHolder()
        Me.Masterhead = ctrl
        ctrl.ID = "Masterhead"
        If Me.ContentTemplates IsNot Nothing Then
            Me.__Template_Masterhead = DirectCast(Me.ContentTemplates("Masterhead"), ITemplate)
        End If
        If Me.__Template_Masterhead IsNot Nothing Then
            Me.InstantiateInContentPlaceHolder(ctrl, Me.__Template_Masterhead)
        Else
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End If
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager_Master1() As ScriptManager
        Dim ctrl As ScriptManager = New ScriptManager()
        Me.ScriptManager_Master1 = ctrl
        ctrl.ID = "ScriptManager_Master1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlalert1() As uicomponents_alerts_ascx
        Dim ctrl As uicomponents_alerts_ascx = New uicomponents_alerts_ascx()
        Me.alert1 = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "alert1"
        ctrl.CurrentModule = "IP"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnIdleTime() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnIdleTime = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnIdleTime"
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblHospital() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("h1")
        Me.lblHospital = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "HospName")
        ctrl.ID = "lblHospital"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin:0px; margin-top: 5px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Hospital Name"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblHospitalAddress() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("h2")
        Me.lblHospitalAddress = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "HospAddress")
        ctrl.ID = "lblHospitalAddress"
        ctrl.Visible = True
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;" & vbCrLf & "                margin-top: -14px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                Address, City, State. 38245385"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblModuleTitle() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("h1")
        Me.lblModuleTitle = ctrl
        ctrl.ID = "lblModuleTitle"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "ModuleName")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                In patient"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivTopMenu() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivTopMenu = ctrl
        ctrl.ID = "DivTopMenu"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 499, True))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllbloutletName() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("span")
        Me.lbloutletName = ctrl
        ctrl.ID = "lbloutletName"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "DropDownPanel")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("title", "Current counter. Click here to change counter")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("onclick", "changeOutlet();")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 10px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnChangeNS() As HtmlInputButton
        Dim ctrl As HtmlInputButton = New HtmlInputButton()
        Me.BtnChangeNS = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ctrl.ID = "BtnChangeNS"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
        ctrl.Value = "Change NS"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivNurseStationSel() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divNurseStationSel = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "divNurseStationSel"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "LGShadow")
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", " border-left-width: 2px;" & vbCrLf & "                        border-left-style: solid; border-left-color: #37A800; display: none;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNurseStationSelClicked() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNurseStationSelClicked = ctrl
        ctrl.TemplateControl = Me
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNurseStationSelClicked"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control2(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim changeButton As HtmlInputButton = Me.__BuildControlBtnChangeNS()
        parser.AddParsedSubObject(changeButton)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     <span class=""Spacer""></span>" & vbCrLf & "                    <span id=""lblNurseStationName"" class=""DropDownPanel"" style=""margin-left: 10px;"">Nursing Station</span>                    " & vbCrLf & "                   " & vbCrLf & "                    "))
        Dim stationSelector As HtmlGenericControl = Me.__BuildControldivNurseStationSel()
        parser.AddParsedSubObject(stationSelector)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        Dim selClicked As HtmlInputHidden = Me.__BuildControlhdnNurseStationSelClicked()
        parser.AddParsedSubObject(selClicked)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatepanel1() As UpdatePanel
        Dim ctrl As UpdatePanel = New UpdatePanel()
        Me.Updatepanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
        ctrl.ID = "Updatepanel1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDivNurseStation() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.DivNurseStation = ctrl
        ctrl.ID = "DivNurseStation"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", " display:none; ")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        Dim panel As UpdatePanel = Me.__BuildControlUpdatepanel1()
        parser.AddParsedSubObject(panel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnDocCode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnDocCode = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnDocCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControldivReportMenuSelector() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.divReportMenuSelector = ctrl
        ctrl.ID = "divReportMenuSelector"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "CommonMenuSelector LGBorder LGShadow ac-container")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnType() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnType = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnType"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlmenuContainer() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("section")
        Me.menuContainer = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "ac-container")
        ctrl.ID = "menuContainer"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbTab & vbTab))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNSCode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNSCode = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNSCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnNurseSelAll() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdnNurseSelAll = ctrl
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnNurseSelAll"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlToolBar1() As uicomponents_toolbar_ascx
        Dim ctrl As uicomponents_toolbar_ascx = New uicomponents_toolbar_ascx()
        Me.ToolBar1 = ctrl
        ctrl.InitializeAsUserControl(Me.Page)
        ctrl.ID = "ToolBar1"
        ctrl.Autohide = True
        ctrl.ShowCaption = True
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDoctorContentPlaceHolder() As ContentPlaceHolder
        Dim ctrl As ContentPlaceHolder = New ContentPlaceHolder()
        Me.DoctorContentPlaceHolder = ctrl
        ctrl.ID = "DoctorContentPlaceHolder"
        If Me.ContentTemplates IsNot Nothing Then
            Me.__Template_DoctorContentPlaceHolder = DirectCast(Me.ContentTemplates("DoctorContentPlaceHolder"), ITemplate)
        End If
        If Me.__Template_DoctorContentPlaceHolder IsNot Nothing Then
            Me.InstantiateInContentPlaceHolder(ctrl, Me.__Template_DoctorContentPlaceHolder)
        Else
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        End If
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "0"
        item.Text = "--Select--"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control3(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = Me.__BuildControl__control4()
        __ctrl.Add(item)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlDdlHospital() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        Me.DdlHospital = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "DdlHospital"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
        ctrl.Width = New Unit(181.0R, UnitType.Pixel)
        Me.__BuildControl__control3(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As ListItem
        Dim item As ListItem = New ListItem()
        item.Value = "0"
        item.Text = "--Select--"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control5(ByVal __ctrl As ListItemCollection)
        Dim item As ListItem = Me.__BuildControl__control6()
        __ctrl.Add(item)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlDdlCounter() As DropDownList
        Dim ctrl As DropDownList = New DropDownList()
        Me.DdlCounter = ctrl
        ctrl.ApplyStyleSheetSkin(Me.Page)
        ctrl.ID = "DdlCounter"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("class", "chooseCombo")
        ctrl.Width = New Unit(181.0R, UnitType.Pixel)
        Me.__BuildControl__control5(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdhocod() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdhocod = ctrl
        ctrl.ID = "hdhocod"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdcounter() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdcounter = ctrl
        ctrl.ID = "hdcounter"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdblcode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdblcode = ctrl
        ctrl.ID = "hdblcode"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdopdcode() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdopdcode = ctrl
        ctrl.ID = "hdopdcode"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdoutletname() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hdoutletname = ctrl
        ctrl.ID = "hdoutletname"
        DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.Value = ""
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As HtmlForm = New HtmlForm()
        Me.form1 = ctrl
        ctrl.ID = "form1"
        Dim scriptManager As ScriptManager = Me.__BuildControlScriptManager_Master1()
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(scriptManager)
        Dim alerts As uicomponents_alerts_ascx = Me.__BuildControlalert1()
        parser.AddParsedSubObject(alerts)
        Dim idleTime As HtmlInputHidden = Me.__BuildControlhdnIdleTime()
        parser.AddParsedSubObject(idleTime)
        Dim hospital As HtmlGenericControl = Me.__BuildControllblHospital()
        parser.AddParsedSubObject(hospital)
        Dim hospitalAddress As HtmlGenericControl = Me.__BuildControllblHospitalAddress()
        parser.AddParsedSubObject(hospitalAddress)
        Dim moduleTitle As HtmlGenericControl = Me.__BuildControllblModuleTitle()
        parser.AddParsedSubObject(moduleTitle)
        Dim topMenu As HtmlGenericControl = Me.__BuildControlDivTopMenu()
        parser.AddParsedSubObject(topMenu)
        Dim outletName As HtmlGenericControl = Me.__BuildControllbloutletName()
        parser.AddParsedSubObject(outletName)
        Dim nurseStation As HtmlGenericControl = Me.__BuildControlDivNurseStation()
        parser.AddParsedSubObject(nurseStation)
        Dim docCode As HtmlInputHidden = Me.__BuildControlhdnDocCode()
        parser.AddParsedSubObject(docCode)
        Dim reportMenuSelector As HtmlGenericControl = Me.__BuildControldivReportMenuSelector()
        parser.AddParsedSubObject(reportMenuSelector)
        Dim typeField As HtmlInputHidden = Me.__BuildControlhdnType()
        parser.AddParsedSubObject(typeField)
        Dim menuSection As HtmlGenericControl = Me.__BuildControlmenuContainer()
        parser.AddParsedSubObject(menuSection)
        Dim nsCode As HtmlInputHidden = Me.__BuildControlhdnNSCode()
        parser.AddParsedSubObject(nsCode)
        Dim nurseSelAll As HtmlInputHidden = Me.__BuildControlhdnNurseSelAll()
        parser.AddParsedSubObject(nurseSelAll)
        Dim toolBar As uicomponents_toolbar_ascx = Me.__BuildControlToolBar1()
        parser.AddParsedSubObject(toolBar)
        Dim doctorContent As ContentPlaceHolder = Me.__BuildControlDoctorContentPlaceHolder()
        parser.AddParsedSubObject(doctorContent)
        Dim hospitalList As DropDownList = Me.__BuildControlDdlHospital()
        parser.AddParsedSubObject(hospitalList)
        Dim counterList As DropDownList = Me.__BuildControlDdlCounter()
        parser.AddParsedSubObject(counterList)
        Dim hoCode As HtmlInputHidden = Me.__BuildControlhdhocod()
        parser.AddParsedSubObject(hoCode)
        Dim counter As HtmlInputHidden = Me.__BuildControlhdcounter()
        parser.AddParsedSubObject(counter)
        Dim blCode As HtmlInputHidden = Me.__BuildControlhdblcode()
        parser.AddParsedSubObject(blCode)
        Dim opdCode As HtmlInputHidden = Me.__BuildControlhdopdcode()
        parser.AddParsedSubObject(opdCode)
        Dim outletNameField As HtmlInputHidden = Me.__BuildControlhdoutletname()
        parser.AddParsedSubObject(outletNameField)
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Renderform1))
        Return ctrl
    End Function

    Private Sub __Renderform1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 499, 533, True)
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "        <input id=""txtSelectedDate"" type=""hidden"" />" & vbCrLf & "        <input id=""txtServerDate"" type=""hidden"" value='' />" & vbCrLf & "        <input type=""hidden"" id=""txtDocScreen"" />" & vbCrLf & "        <div id=""DivProductLogo"">" & vbCrLf & "            <img src=""../Img/")
        __w.Write(Global.AssemblyInfo.GetProductLogo())
        __w.Write(""" style=""height: 57px; padding-left: 7px;"" border=""0"" />" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""DivHospitalInfo"">" & vbCrLf & "            ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(4).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "        </div>" & vbCrLf & "        ")
        parameterContainer.Controls(6).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 1032, 414, True)
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write("</div>" & vbCrLf & vbCrLf & vbCrLf & "            ")
        parameterContainer.Controls(8).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 1446, 647, True)
        __w.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase, 0))
        __w.Write("</span><br />" & vbCrLf & "                            <span class=""TextNormal"">" & vbCrLf & "                                ")
        __w.Write(StrConv(CStr(Me.Session("Designation")), VbStrConv.ProperCase, 0))
        Me.WriteUTF8ResourceString(__w, 2093, 656, True)
        __w.Write(StrConv(CStr(IIf(Me.Session("UserRealName").ToString().Trim().Length > 0, Me.Session("UserRealName"), Me.Session("UserName"))), VbStrConv.ProperCase, 0))
        __w.Write("</span>" & vbCrLf & "                    ")
        parameterContainer.Controls(9).RenderControl(__w)
        __w.Write(vbCrLf & "                </div>" & vbCrLf & "                <div id=""DivServerTime"">" & vbCrLf & "                   <span id=""spnServerDate"" class=""ServerDate"">" & vbCrLf & "                            ")
        __w.Write(DateTime.Today.ToString("dd dddd, MMM yyyy", CultureInfo.InvariantCulture))
        __w.Write("</span>" & vbCrLf & "                    <span id=""spnServerTime"" class=""ServerTime"">" & vbCrLf & "                            ")
        __w.Write(DateTime.Now.ToString("hh:mm tt", CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 2749, 599, True)
        parameterContainer.Controls(10).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(11).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 3348, 975, True)
        parameterContainer.Controls(12).RenderControl(__w)
        __w.Write(vbCrLf & "    </div>" & vbCrLf & "    " & vbCrLf & "        ")
        parameterContainer.Controls(13).RenderControl(__w)
        __w.Write(vbCrLf & "       ")
        parameterContainer.Controls(14).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(15).RenderControl(__w)
        __w.Write(vbCrLf & "    ")
        parameterContainer.Controls(16).RenderControl(__w)
        __w.Write(vbCrLf & "    <div id=""FooterDiv"" class='")
        __w.Write(Global.AssemblyInfo.GetLicenseType())
        __w.Write("'>" & vbCrLf & "        <p>" & vbCrLf & "            ")
        __w.Write(Global.AssemblyInfo.GetApplicationFooterNote())
        Me.WriteUTF8ResourceString(__w, 4323, 482, True)
        parameterContainer.Controls(17).RenderControl(__w)
        __w.Write(vbCrLf & "                  " & vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "                <td width=""20%"">" & vbCrLf & "                    Counter" & vbCrLf & "                </td>" & vbCrLf & "                <td>" & vbCrLf & "                    ")
        parameterContainer.Controls(18).RenderControl(__w)
        __w.Write(vbCrLf & "                      ")
        parameterContainer.Controls(19).RenderControl(__w)
        __w.Write(vbCrLf & "                    ")
        parameterContainer.Controls(20).RenderControl(__w)
        __w.Write(vbCrLf & "                     ")
        parameterContainer.Controls(21).RenderControl(__w)
        __w.Write(vbCrLf & "                     ")
        parameterContainer.Controls(22).RenderControl(__w)
        __w.Write(vbCrLf & "                      ")
        parameterContainer.Controls(23).RenderControl(__w)
        __w.Write(vbCrLf & "                </td>" & vbCrLf & "            </tr>" & vbCrLf & "            </table>   " & vbCrLf & "            <table id=""tbloutlet"" width=""100%"">" & vbCrLf & "             " & vbCrLf & "            </table>        " & vbCrLf & "      " & vbCrLf & "    </div>" & vbCrLf & "    ")
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ip_iphome_master)
        Dim masterHeadHolder As ContentPlaceHolder = Me.__BuildControlMasterhead()
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(masterHeadHolder)
        Dim form As HtmlForm = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        Me.WriteUTF8ResourceString(__w, 4805, 28525, False)
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.Request("DoCode")))
        Me.WriteUTF8ResourceString(__w, 33330, 21397, True)
        __w.Write(Me.Session("IpCounter"))
        __w.Write("');" & vbCrLf & "            if ('")
        __w.Write(Me.Session("IpCounter"))
        Me.WriteUTF8ResourceString(__w, 54727, 1091, True)
        __w.Write(Me.Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 55818, 2532, True)
        __w.Write(Me.Session("HoCode"))
        Me.WriteUTF8ResourceString(__w, 58350, 11696, True)
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "</head>" & vbCrLf & "<body id='FullPage'>" & vbCrLf & "    ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "    <p>" & vbCrLf & "        &nbsp;</p>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(ip_iphome_master.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
