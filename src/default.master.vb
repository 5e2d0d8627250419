Imports System.Reflection
Imports System.Data
Imports System.Text
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.UI.WebControls

''' <summary>
''' Master page that builds the shared header and navigation on the first request: hospital name and
''' address, module title, nursing-station picker, side menu with toolbar buttons, top menu and
''' hospital drop-down. Postbacks do not rebuild this markup. Controls such as DdlHospital and the
''' hidden fields keep their state through view state and the posted form.
''' </summary>
Public Class IP_IPHome
    Inherits System.Web.UI.MasterPage

    Protected WithEvents Masterhead As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents ScriptManager_Master1 As System.Web.UI.ScriptManager
    Protected WithEvents alert1 As ASP.uicomponents_alerts_ascx
    Protected WithEvents hdnIdleTime As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblHospital As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblHospitalAddress As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblModuleTitle As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents DivTopMenu As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lbloutletName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents BtnChangeNS As System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents divNurseStationSel As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnNurseStationSelClicked As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents Updatepanel1 As System.Web.UI.UpdatePanel
    Protected WithEvents DivNurseStation As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnDocCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents divReportMenuSelector As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnType As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents menuContainer As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hdnNSCode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnNurseSelAll As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents ToolBar1 As ASP.uicomponents_toolbar_ascx
    Protected WithEvents DoctorContentPlaceHolder As System.Web.UI.WebControls.ContentPlaceHolder
    Protected WithEvents DdlHospital As System.Web.UI.WebControls.DropDownList
    Protected WithEvents DdlCounter As System.Web.UI.WebControls.DropDownList
    Protected WithEvents hdhocod As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdcounter As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdblcode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdopdcode As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdoutletname As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Holds the session HoCode for FillNSInfo. It is only assigned inside the first-load branch of
    ''' Page_Load, before FillNSInfo runs, so FillNSInfo must not be called ahead of that
    ''' assignment.
    ''' </summary>
    Dim mhcode As String

    ''' <summary>
    ''' Registers client script through ScriptManager, so it also reaches the page on partial
    ''' (UpdatePanel) postbacks. The final True makes ScriptManager add the script tags itself.
    ''' addScriptTag only wraps the code in a jQuery ready handler.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then Script = "$(document).ready(function() {   " & Script & "});"
        ' ScriptManager skips a block whose type and key were already registered. The key
        ' therefore joins a second-resolution timestamp with a random value, so two calls in the
        ' same second can still get different keys.
        Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Runs on every request. The session check and outlet script come first; the header and menus
    ''' are built only on the first load.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim GenFunction As New GenFunction
        GenFunction.CheckSession()

        ' With an empty IpCounterCode the emitted test is if(''==''), so the client-side
        ' changeOutlet() runs. With any other code the test is false and nothing happens.
        GenFunction.RunScript(Me, "if('" + Session("IpCounterCode") + "'==''){ changeOutlet();}", True)
        Session("IpCounter") = Session("IpCounterCode")
        Session("CounterName") = Session("IPCounterName")
        hdnType.Value = "I"

        If Len(Session("UserCode")) <= 0 Then

        End If
        ' Order matters here. mhcode and hdnNurseSelAll must be set before FillNSInfo, which reads
        ' both. Assigning False to the hidden field stores the text "False", which CBool in
        ' FillNSInfo turns back into False.
        If (Not IsPostBack) Then
            ' A non-blank posted or preset doctor code is kept; the session value is only a
            ' fallback.
            If hdnDocCode.Value.Trim.Length = 0 Then
                hdnDocCode.Value = Session("DoCode")
            End If
            mhcode = Session("HoCode")
            hdnNurseSelAll.Value = False
            FillHospitalInfo()
            FillNSInfo()
            LoadTopMenu()
            LoadMenu()
            LoadHospital(Session("HoCode"))

            lbloutletName.InnerHtml = Session("CounterName")
        End If
    End Sub

    ''' <summary>
    ''' Builds the side-menu accordion and the toolbar button list from one menu query. It returns
    ''' True on success, or False after logging an exception; Page_Load ignores the result. If an
    ''' exception occurs, the container and toolbar keep whatever they held before.
    ''' </summary>
    Private Function LoadMenu() As Boolean
        Dim bll As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Dim _ReturnValue As Boolean
        Dim OldGroupId As Integer
        Dim sb As New StringBuilder
        Dim url As String = ""
        Dim tb As ToolBarButton
        Dim Tbl As New List(Of ToolBarButton)
        'Menu Name
        Try
            dt = bll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IP", "E", "MM")

            If dt.Rows.Count > 0 Then
                sb.AppendLine("<div class='MenuToolDiv'>")
                sb.AppendLine("<img src='../img/CommonMenuSeletorWhite.png' style='vertical-align: middle; height: 20px;padding: 5px;'> Menu")
                sb.AppendLine("</div>")
            End If
            ' A new group block opens whenever MenuGroupId differs from the previous row's, so
            ' rows are expected to arrive grouped by MenuGroupId. OldGroupId starts at 0, so the
            ' first row always opens a group. Closing tags are written only when OldGroupId > 0,
            ' which relies on positive group ids. Example: groups 3, 3, 5 give open 3, two items,
            ' close 3, open 5, one item, and the final close after the loop.
            For Each r As DataRow In dt.Select()
                If OldGroupId <> r("MenuGroupId") Then
                    If OldGroupId > 0 Then
                        sb.AppendLine("</article>")
                        sb.AppendLine("</div>")
                    End If
                    sb.AppendLine("<div class='divMenuGroup'>")
                    ' Every group's radio input shares the name 'accordion', so the browser allows
                    ' only one group to be checked at a time.
                    sb.AppendLine("<input id='ac-" & r("MenuGroupId") & "' name='accordion' type='radio' />")

                    sb.AppendLine("<label class='GroupTitle' for='ac-" & r("MenuGroupId") & "'>" & r("MenuGroup") & "</label>")
                    sb.AppendLine("<article class='ac-medium'>")
                End If

                ' Chooses ? or & depending on whether MenuUrl already has a query. Example:
                ' "Page.aspx" with MenuId 12, ReportCode 0, group 3 and Module M becomes
                ' "Page.aspx?Nsubmenuid=12&Submenuid=3&Module=M". "Page.aspx?a=1" becomes
                ' "Page.aspx?a=1&Nsubmenuid=12&…".
                url = r("MenuUrl")
                If r("MenuUrl").ToString.IndexOf("?") > -1 Then
                    url = r("MenuUrl") & "&"
                Else
                    url = r("MenuUrl") & "?"
                End If
                url = url & "Nsubmenuid=" & r("MenuId")
                ' Only a positive ReportCode adds the Code parameter; 0 or a negative value leaves
                ' it out.
                If r("ReportCode") > 0 Then
                    url = url & "&Code=" & r("ReportCode")
                End If
                url = url & "&Submenuid=" & r("MenuGroupId")
                url = url & "&Module=" & r("Module")

                ' The ExtUrl class is added only when "exturl" occurs after the first character of
                ' the lowercased URL, because the test is IndexOf > 0.
                sb.AppendLine("<div id='" & r("MenuId") & "' data-url='" & url & "' class='SMenu " & IIf(url.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & r("MenuName") & "</div>")
                ' Rows flagged "Y" also become toolbar buttons. Each button uses the same URL, id
                ' and caption as its side-menu entry.
                If r("WMC_TOOLBUTTON") = "Y" Then
                    tb = New ToolBarButton
                    tb.ButtonCaption = r("MenuName")
                    tb.ButtonUrl = url
                    tb.ButtonId = r("MenuId")
                    tb.ButtonTooltip = r("MenuName")
                    Tbl.Add(tb)
                End If
                OldGroupId = r("MenuGroupId")
            Next
            ' Closes the last open group, since the loop only closes a group when the next one
            ' starts.
            If OldGroupId > 0 Then
                sb.AppendLine("</article>")
                sb.AppendLine("</div>")
            End If

            ' With no rows, a no-rights message replaces the menu. The toolbar still receives the
            ' empty list.
            If dt.Rows.Count > 0 Then
                menuContainer.InnerHtml = sb.ToString
            Else
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !</div>"
            End If

            ToolBar1.ToolButtonList = Tbl
            _ReturnValue = True

        Catch ex As Exception
            Dim GenFunction As New GenFunction
            GenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            _ReturnValue = False
        End Try
        Return _ReturnValue
    End Function

    ''' <summary>
    ''' Fills the hospital name and address labels, the alert ping interval and the module title. A
    ''' non-central hospital takes its text from the first hospital record. A central one looks up
    ''' the multi-hospital row for the session HoCode.
    ''' </summary>
    Private Sub FillHospitalInfo()

        Dim DoctorBLL = New Cylaza.Mediware.CAS.Domain.DoctorBLL
        Dim doctorDto As New Cylaza.Mediware.CAS.Core.DoctorDto
        Dim hospitalBLL = New Cylaza.Mediware.CAS.Domain.HospitalBLL
        Dim hospitalDto As New Cylaza.Mediware.CAS.Core.HospitalDto
        Dim multiHospitalBLL = New Cylaza.Mediware.CAS.Domain.MultiHospitalBLL
        Dim SpecialityBLL = New Cylaza.Mediware.CAS.Domain.SpecialityBLL
        Dim specialitydto = New Cylaza.Mediware.CAS.Core.SpecialityDto
        Dim criteria As New Cylaza.Mediware.CAS.Core.Criteria
        Dim dt As DataTable
        ' The criteria object is empty here, and the first record returned is used. The following
        ' lines read this DTO directly, so at least one hospital record must exist.
        hospitalDto = hospitalBLL.Retrieve(criteria).ElementAtOrDefault(0)
        alert1.PingInterval = hospitalDto.UserLoginValidityIntervel
        If Not hospitalDto.CentralHospital Then
            lblHospital.InnerText = (hospitalDto.HospitalName)
            Dim hospitalAddress As String = ""
            ' Each address line is trimmed, and only non-empty ones are joined with ", ". Example:
            ' "12 Main St", "", "North", "" gives "12 Main St, North". Calling Trim requires each
            ' line to be non-Nothing.
            If hospitalDto.HospitalAddress1.Trim.Length > 0 Then
                hospitalAddress = hospitalDto.HospitalAddress1.Trim
            End If
            If hospitalDto.HospitalAddress2.Trim.Length > 0 Then
                If hospitalAddress.Length > 0 Then
                    hospitalAddress = hospitalAddress + ", " + hospitalDto.HospitalAddress2.Trim
                Else
                    hospitalAddress = hospitalDto.HospitalAddress2.Trim
                End If
            End If
            If hospitalDto.HospitalAddress3.Trim.Length > 0 Then

                If hospitalAddress.Length > 0 Then
                    hospitalAddress = hospitalAddress + ", " + hospitalDto.HospitalAddress3.Trim
                Else

                    hospitalAddress = hospitalDto.HospitalAddress3.Trim
                End If

            End If

            If hospitalDto.HospitalAddress4.Trim.Length > 0 Then
                If hospitalAddress.Length > 0 Then
                    hospitalAddress = hospitalAddress + ", " + hospitalDto.HospitalAddress4.Trim

                Else
                    hospitalAddress = hospitalDto.HospitalAddress4.Trim
                End If
            End If

            lblHospitalAddress.InnerText = hospitalAddress

        Else
            ' Reuses the same criteria object, cleared first, to select the multi-hospital row
            ' whose MH_Code equals the session HoCode. If no row matches, both labels are left as
            ' they were.
            criteria.Clear()
            criteria.Add("MH_Code", "=", Session("HoCode").ToString, "")
            Dim dtMHU As DataTable
            dtMHU = multiHospitalBLL.RetrieveAsDt(criteria)
            If Not IsNothing(dtMHU) Then
                If dtMHU.Rows.Count > 0 Then
                    lblHospital.InnerText = dtMHU.Rows(0)("MultiHospitalName")
                    Dim Address As String = ""
                    ' DBNull lines are skipped but empty strings are not, which can leave a
                    ' trailing separator. Example: "A" and "" give "A, "; Trim makes it "A,", and
                    ' the TrimEnd below makes it "A".
                    If Not IsDBNull(dtMHU.Rows(0)("MultiAddress1")) Then
                        Address = dtMHU.Rows(0)("MultiAddress1")
                    End If
                    If Not IsDBNull(dtMHU.Rows(0)("MultiAddress2")) Then
                        If Address.Length > 0 Then
                            Address = Address & ", " & dtMHU.Rows(0)("MultiAddress2")
                        Else
                            Address = dtMHU.Rows(0)("MultiAddress2")
                        End If
                    End If
                    If Not IsDBNull(dtMHU.Rows(0)("MultiAddress3")) Then
                        If Address.Length > 0 Then
                            Address = Address & ", " & dtMHU.Rows(0)("MultiAddress3")
                        Else
                            Address = dtMHU.Rows(0)("MultiAddress3")
                        End If
                    End If
                    If Not IsDBNull(dtMHU.Rows(0)("MultiAddress4")) Then
                        If Address.Length > 0 Then
                            Address = Address & ", " & dtMHU.Rows(0)("MultiAddress4")
                        Else
                            Address = dtMHU.Rows(0)("MultiAddress4")
                        End If
                    End If

                    Dim ar() As Char = {","c}
                    lblHospitalAddress.InnerText = (Address.Trim.TrimEnd(ar))
                End If
            End If
        End If

        ' The module title is set only when a row exists and its MODL_NAME is not null; otherwise
        ' the label keeps its markup text.
        Dim MenuBllModuleName = New Cylaza.Mediware.CAS.Domain.MenuBLL
        dt = MenuBllModuleName.GetModuleName("IP")
        If dt.Rows.Count > 0 Then
            If Not IsDBNull(dt.Rows(0)("MODL_NAME")) Then
                lblModuleTitle.InnerText = (dt.Rows(0)("MODL_NAME"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the nursing-station picker as raw HTML. The header has a select-all image and a
    ''' hidden checkbox that follows hdnNurseSelAll. Each station is an li tagged with its code,
    ''' marked Active and checked when hdnNSCode lists it. If there are no stations, the panel is
    ''' emptied and hidden on the client.
    ''' </summary>
    Private Sub FillNSInfo()
        Dim dt As New DataTable
        dt.Clear()

        Dim BedStatusBLL As New Cylaza.Mediware.CAS.Domain.IPBedStatusBLL
        dt = BedStatusBLL.GetFullNurseStations(mhcode)

        Dim settingsBLL As New Cylaza.Mediware.CAS.Domain.SettingsBLL

        Dim ul As String = ""
        Dim liSelClass As String
        Dim ChkSel As String
        liSelClass = ""
        ChkSel = ""
        Dim GenFunction As New GenFunction
        Dim dNS() As String
        If dt.Rows.Count > 0 Then


            ul = "<span class='DocSelTitle' style='margin-left: 0px;width: 100%;box-sizing: border-box;margin-top: 0px;'>Select Nursing Station<img id='btnNurseChkAll' class='NewButton' style='width: 10px;height: 10px;float: right;margin-top: 1px;margin-right: 10%;'  title='Select All' src='../img/Confirm.png'/>"

            If CBool(hdnNurseSelAll.Value) Then
                ul = ul & "<input type='checkbox' id='ChkAll' title='Select All' runat='server' style='float: right;margin-right: 19px;top: 3px;display:none' checked='checked'/>"
            Else
                ul = ul & "<input type='checkbox' id='ChkAll' title='Select All' runat='server' style='float: right;margin-right: 19px;top: 3px;display:none'/>"
            End If
            ul = ul & "</span> <img id='imgNurseClose' src='../Img/whiteclose.png' title='Close' class='BoxClose' style=''><ul>"
            For Each r As DataRow In dt.Select()

                ' hdnNSCode holds comma-separated codes. A row is marked when its NSCode text
                ' contains any listed code, so a listed "1" marks both "1" and "12". With an empty
                ' hdnNSCode no row is marked.
                If hdnNSCode.Value <> "" Then
                    dNS = hdnNSCode.Value.Split(",")
                    liSelClass = ""
                    ChkSel = ""
                    For i As Integer = 0 To dNS.Length - 1
                        If r("NSCode").ToString.Contains(dNS(i)) Then

                            liSelClass = " class='Active' "
                            ChkSel = " checked='checked' "

                        End If
                    Next
                End If


                ' The description is trimmed and put in proper case, so "GENERAL WARD" shows as
                ' "General Ward". A selected row gets the Active class on both the link and its
                ' checkbox.
                ul = ul & "<li data-Nscode=" & r("NS_CODE") & "><a href='#' " & liSelClass & " >" & StrConv(Trim(r("NSC_DESC")), vbProperCase) & "<input type='checkbox' " & ChkSel & " " & liSelClass & " style='float: right;margin-right: 19px;top: 3px;border-style: none;display:none'/></a></li>"

            Next
            ul = ul & "</ul>"
            ul = ul & "<input type='button' class='NewButton' id='btnNurseOk' value='Ok' runat='server' style='width: 55px;margin-left: 95px;margin-top: 2px;display:none'/>"
            ul = ul & "<input type='button' class='NewButton' id='btnNurseClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px;display:none' />"
            divNurseStationSel.InnerHtml = ul

            ' A non-empty style string posted back in hdnNurseStationSelClicked is applied once
            ' and then cleared, so later renders fall back to the hidden default position.
            If Not String.IsNullOrEmpty(hdnNurseStationSelClicked.Value) Then
                divNurseStationSel.Attributes.Add("style", hdnNurseStationSelClicked.Value)
                hdnNurseStationSelClicked.Value = ""
            Else
                divNurseStationSel.Attributes.Add("style", "left: 12px;top: 23px;display: none;")

            End If
        Else
            ' With no stations the inner HTML is cleared, and the div is also hidden on the client
            ' once the document is ready.
            divNurseStationSel.InnerHtml = ""
            RunScript("$('#divNurseStationSel').hide();", True)

        End If
    End Sub

    ''' <summary>
    ''' Binds the hospitals returned for the given code. The "--Select--" entry with value "0" is
    ''' inserted after DataBind, because binding would otherwise replace the item list.
    ''' </summary>
    Private Sub LoadHospital(ByVal Hocode As String)
        Dim SOPAdv = New Cylaza.Mediware.CAS.Domain.OPAdvanceBLL
        Dim dt As New DataTable

        dt = SOPAdv.GetHospital(Hocode)
        DdlHospital.DataSource = dt
        DdlHospital.DataTextField = "MHC_DESC"
        DdlHospital.DataValueField = "MH_CODE"
        DdlHospital.DataBind()
        DdlHospital.Items.Insert(0, New ListItem("--Select--", "0"))

    End Sub

    ''' <summary>
    ''' Builds the top menu as a ul from the same menu query with "TM" instead of "MM". Each link
    ''' gets only the Module parameter and a zero-based data-index. When no rows come back,
    ''' DivTopMenu is left untouched. Exceptions are logged and swallowed.
    ''' </summary>
    Private Sub LoadTopMenu()
        Dim bll As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dt As New DataTable
        Dim sb As New StringBuilder
        Dim url As String = ""
        'Menu Name
        Try
            dt = bll.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "IP", "E", "TM")

            If dt.Rows.Count > 0 Then
                sb.AppendLine("<ul>")
                Dim idx As Integer = 0
                For Each r As DataRow In dt.Select()
                    ' Example: "Page.aspx?x=1" with Module M becomes "Page.aspx?x=1&Module=M", and
                    ' "Page.aspx" becomes "Page.aspx?Module=M".
                    url = r("MenuUrl")
                    If r("MenuUrl").ToString.IndexOf("?") > -1 Then
                        url = r("MenuUrl") & "&"
                    Else
                        url = r("MenuUrl") & "?"
                    End If
                    url = url & "Module=" & r("Module")
                    ' Mid starts at position 1 and keeps at most 38 characters of the menu name;
                    ' shorter names are unchanged.
                    sb.AppendLine("<li><a href='" & url & "'  id='" & r("MenuId") & "' data-index='" & idx & "'>" & Mid(r("MenuName").ToString, 1, 38) & "</a></li>")
                    idx += 1
                Next
                sb.AppendLine("</ul>")

                DivTopMenu.InnerHtml = sb.ToString


            End If

        Catch ex As Exception
            Dim GenFunction As New GenFunction
            GenFunction.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
