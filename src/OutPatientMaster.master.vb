Imports System.Text
Imports System.Web.UI.WebControls

Partial Class OP_OutPatientHomeMaster
    Inherits System.Web.UI.MasterPage
    
    ''' <summary>
    ''' Package-booking data access object, created per page instance; Page_Load uses it only to
    ''' read the package-booking settings for the current hospital code.
    ''' </summary>
    Dim obj_packbook As New Cylaza.Mediware.CAS.Domain.PackagebookingBLL
    ''' <summary>
    ''' Runs on every request, but only the first load builds the menus, hospital list, hidden
    ''' defaults and doctor picker; postbacks keep the hidden field values the browser posts back
    ''' and only refresh the outlet name.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objGenFun As New GenFunction
        Dim ObjSettingsBLL As New Cylaza.Mediware.CAS.Domain.SettingsBLL
        Dim ObjDocSet As New Cylaza.Mediware.CAS.Core.DoctorSettingsDto
        ' Session validation runs before any session value is read below, so the HoCode, DoCode
        ' and UserCode lookups depend on it.
        objGenFun.CheckSession()
        ' hdnType is reset to "I" on every request, including postbacks, so any client-side change
        ' to it does not survive a round trip.
        hdnType.Value = "I"
        If Not IsPostBack Then

            ' The top tabs and the hospital dropdown are built once; on postback they rely on view
            ' state.
            LoadTopMenu()
            LoadHospital(Session("HoCode"))

            Dim dt As New DataTable
            ' Only the first returned row is used; if no row comes back, the four package-booking
            ' hidden fields keep their markup defaults.
            dt = obj_packbook.checkpackbook(Session("hoCode"))
            If dt.Rows.Count > 0 Then
                hidpackbook.Value = dt.Rows(0)("PSC_ENABLEPACKAGEBOOKING").ToString
                hidpackbookoutlet.Value = dt.Rows(0)("PSC_DEFPORTALOUCODE").ToString
                hidpackbookdoctor.Value = dt.Rows(0)("PSC_DEFPORTALDOCODE").ToString
                hidpackbookdoctorname.Value = dt.Rows(0)("docname").ToString


            End If
            ' FillHospitalInfo reads these hidden values, so they must be set before it is called
            ' at the end of this block; hdnIpPageFirstTimeLoad set to True makes that first call
            ' mark every doctor as selected.
            hdnIpPageFirstTimeLoad.Value = True
            hdnDocSelClicked.Value = ""
            hdnDocSelAll.Value = False
            hdnNurseSelAll.Value = False
            ' The per-doctor setting overrides the False default for nurse select-all; when no
            ' settings object comes back, the default stays.
            ObjDocSet = ObjSettingsBLL.GetDoctorSettings(Session("DoCode"))
            If Not IsNothing(ObjDocSet) Then
                hdnNurseSelAll.Value = ObjDocSet.NsListSelect
            End If
            'if we have dr then we will show the dr value

            If hdnDocCode.Value.Trim.Length = 0 Then
                ' The doctor code falls back to the session doctor only when nothing was posted or
                ' set in markup; FillHospitalInfo later writes a non-empty value back into
                ' Session("DoCode").
                hdnDocCode.Value = Session("DoCode")
            End If
            ' The "IP" mode, together with the first-load flag, decides the default selection in
            ' the doctor list.
            hdnOPIP.Value = "IP"

            FillHospitalInfo()
            LoadMenu()
        End If
        ' Set on every request from the session, so the outlet name follows any session change
        ' made by a postback.
        lbloutletName.InnerHtml = Session("CounterName")
    End Sub
    ''' <summary>
    ''' Fills the hospital name and address labels, syncs the session doctor code from hdnDocCode,
    ''' and rebuilds the doctor-picker HTML in divDocSel from the doctors available for consulting;
    ''' any exception is logged and the rest of the method is skipped.
    ''' </summary>
    Private Sub FillHospitalInfo()
        Dim objGenFun As New GenFunction
        Dim ObjDocBLL As New Cylaza.Mediware.CAS.Domain.DoctorBLL
        Dim objDrDto As New Cylaza.Mediware.CAS.Core.DoctorDto
        Dim ObjHosBLL As New Cylaza.Mediware.CAS.Domain.HospitalBLL
        Dim ObjHosBLLDto As New Cylaza.Mediware.CAS.Core.HospitalDto

        Dim ObjMulHos As New Cylaza.Mediware.CAS.Domain.MultiHospitalBLL
        Dim objsearch As New Cylaza.Mediware.CAS.Core.Criteria
        Dim Objreg As New Cylaza.Mediware.CAS.Domain.RegistrationBLL

        Dim dtDoctors As New DataTable
        Try
            ' The first hospital record from an empty criteria decides the branch: a non-central
            ' hospital shows its own name and address, while a central one looks up the
            ' multi-hospital entry for the session hospital code.
            ObjHosBLLDto = ObjHosBLL.Retrieve(objsearch)(0)
            ' The alert control's ping interval is taken from the hospital's login validity
            ' setting.
            alert1.PingInterval = ObjHosBLLDto.UserLoginValidityIntervel
            If ObjHosBLLDto.CentralHospital = False Then
                lblHospital.InnerText = ObjHosBLLDto.HospitalName
                ' Non-empty address parts are trimmed and joined with ", ", and blank parts are
                ' skipped; for example "A1", "", "A3", "" gives "A1, A3".
                Dim strHospitalAddress As String = ""
                If ObjHosBLLDto.HospitalAddress1.Trim.Length > 0 Then
                    strHospitalAddress = ObjHosBLLDto.HospitalAddress1.Trim
                End If
                If ObjHosBLLDto.HospitalAddress2.Trim.Length > 0 Then
                    If strHospitalAddress.Length > 0 Then
                        strHospitalAddress = strHospitalAddress & ", " & ObjHosBLLDto.HospitalAddress2.Trim
                    Else
                        strHospitalAddress = ObjHosBLLDto.HospitalAddress2.Trim
                    End If
                End If
                If ObjHosBLLDto.HospitalAddress3.Trim.Length > 0 Then
                    If strHospitalAddress.Length > 0 Then
                        strHospitalAddress = strHospitalAddress & ", " & ObjHosBLLDto.HospitalAddress3.Trim
                    Else
                        strHospitalAddress = ObjHosBLLDto.HospitalAddress3.Trim
                    End If
                End If
                If ObjHosBLLDto.HospitalAddress4.Trim.Length > 0 Then
                    If strHospitalAddress.Length > 0 Then
                        strHospitalAddress = strHospitalAddress & ", " & ObjHosBLLDto.HospitalAddress4.Trim
                    Else
                        strHospitalAddress = ObjHosBLLDto.HospitalAddress4.Trim
                    End If
                End If
                lblHospitalAddress.InnerText = strHospitalAddress
            Else
                Dim dt As DataTable
                ' The criteria object is reused, so it is cleared before the multi-hospital filter
                ' on MH_Code is added.
                objsearch.Clear()
                objsearch.Add("MH_Code", "=", Session("HoCode").ToString(), "")
                dt = ObjMulHos.RetrieveAsDt(objsearch)
                If Not IsNothing(dt) Then
                    If dt.Rows.Count > 0 Then
                        lblHospital.InnerText = dt.Rows(0)("MultiHospitalName")
                        Dim strHospitalAddress As String = ""
                        ' Here parts are skipped only when they are DBNull, not when they are
                        ' blank, so an empty-string part still adds a ", " separator.
                        If Not IsDBNull(dt.Rows(0)("MultiAddress1")) Then

                            strHospitalAddress = dt.Rows(0)("MultiAddress1")
                        End If
                        If Not IsDBNull(dt.Rows(0)("MultiAddress2")) Then
                            If strHospitalAddress.Length > 0 Then
                                strHospitalAddress = strHospitalAddress + ", " & dt.Rows(0)("MultiAddress2")
                            Else
                                strHospitalAddress = dt.Rows(0)("MultiAddress2")
                            End If
                        End If
                        If Not IsDBNull(dt.Rows(0)("MultiAddress3")) Then
                            If strHospitalAddress.Length > 0 Then
                                strHospitalAddress = strHospitalAddress + ", " & dt.Rows(0)("MultiAddress3")
                            Else
                                strHospitalAddress = dt.Rows(0)("MultiAddress3")
                            End If
                        End If
                        If Not IsDBNull(dt.Rows(0)("MultiAddress4")) Then
                            If strHospitalAddress.Length > 0 Then
                                strHospitalAddress = strHospitalAddress + ", " & dt.Rows(0)("MultiAddress4")
                            Else
                                strHospitalAddress = dt.Rows(0)("MultiAddress4")
                            End If
                        End If
                        ' Trims whitespace and then strips trailing commas, so "A1, A2," becomes
                        ' "A1, A2".
                        Dim charsToTrim() As Char = {","}
                        lblHospitalAddress.InnerText = strHospitalAddress.Trim().TrimEnd(charsToTrim)
                    End If
                End If

            End If

            ' A posted doctor code wins and is stored in the session trimmed; otherwise the
            ' existing session doctor is kept.
            Dim strDoCode As String
            strDoCode = hdnDocCode.Value
            If strDoCode.Trim.Length > 0 Then
                Session("DoCode") = strDoCode.Trim
            Else
                strDoCode = Session("DoCode")
            End If
            ' hdnDocCodeTemp holds the comma-separated doctor selection; when it is empty the
            ' label reads "No Doctors Selected", and otherwise it is set in the block further
            ' down.
            Dim DocCodeTemp As String
            DocCodeTemp = hdnDocCodeTemp.Value
            If Len(DocCodeTemp) > 0 Then
            Else
                lblDocName.InnerText = "No Doctors Selected"
            End If

            Dim docselect As String = ""
            Dim liclass As String = ""
            Dim chkselect As String = ""
            ' The doctor list is fetched before the label logic, and it is used only to build the
            ' picker HTML.
            dtDoctors = Objreg.GetDoctorsForConsulting(Session("hoCode"), "", "", "")
            If (hdnDocCodeTemp.Value <> "") Then
                ' Two or more codes give the generic "Selected Doctor's" label; a single code
                ' looks up that doctor and shows "Dr. " plus the name in proper case.
                Dim multDocCode() As String = hdnDocCodeTemp.Value.Split(",")
                If multDocCode.Length > 1 Then
                    lblDocName.InnerText = "Selected Doctor's"
                    objsearch.Clear()
                    objsearch.Add("DoCode", "=", Session("DoCode"), "")
                Else
                    objsearch.Clear()
                    objsearch.Add("DoCode", "=", hdnDocCodeTemp.Value, "")
                    objDrDto = ObjDocBLL.Retrieve(objsearch)(0)
                    If Not objDrDto Is Nothing Then
                        lblDocName.InnerText = "Dr. " & StrConv(objDrDto.DocName, VbStrConv.ProperCase)
                    End If
                End If


            End If
            ' The picker is built only when there are doctors; otherwise divDocSel is emptied and
            ' its style is left unchanged.
            If dtDoctors.Rows.Count > 0 Then
                docselect = "<div style='background-color: rgb(100, 93, 93);'><span id='SpanDoc' class='DocSelTitle' style='width:90%; margin:0; cursor:pointer'>" _
                                  & "<input type='text' runat='server' autocomplete='off' id='txtdocsearch' placeholder='Search Doctor'/>" _
                                  & "<img id='btnDocChkDrAll' class='NewButton' style='width: 10px;height: 10px;float: right;margin-top: 1px;margin-right: 10%;display:none' " _
                                  & " title='Select All' src='../img/Confirm.png'/>"

                ' hdnDocSelAll holds the text "True" or "False", which VB converts to Boolean here
                ' to pre-check the hidden select-all box.
                If hdnDocSelAll.Value Then
                    docselect = docselect & "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: right;margin-right: 19px;top: 3px;display:none' checked='ckecked'/>"

                Else
                    docselect = docselect & "<input type='checkbox' id='ChkDrAll' title='Select All' style='float: right;margin-right: 19px;top: 3px;display:none' />"
                End If
                docselect = docselect & "</span> <img id='imgDocClose' src='../Img/whiteclose.png' title='Close' class='BoxClose'>"
                docselect = docselect & "<input type='checkbox' style='vertical-align: middle;margin-left: 5px;' id='chkmultisel'/><label style='color:#FFF' for='chkmultisel'>Select Multiple Doctor</label> </div><ul>"

                ' Doctors are sorted by DOC_NAME, so the list order does not depend on the order
                ' the query returns them in.
                For Each row As DataRow In dtDoctors.[Select]("", "DOC_NAME")
                    Dim DocCodeTempArray() As String = hdnDocCodeTemp.Value.Split(",")
                    If hdnDocCodeTemp.Value <> "" Then
                        chkselect = ""
                        liclass = ""

                        ' A doctor is marked Active and checked when its DO_CODE equals any entry
                        ' of the comma-split selection; entries are compared as split, with no
                        ' trimming, so "D1, D2" would not match "D2".
                        For i = 0 To DocCodeTempArray.Length - 1
                            If row("DO_CODE") = DocCodeTempArray(i) Then
                                liclass = " class='Active' "
                                chkselect = " checked='checked' "
                            End If
                        Next
                    Else

                        ' With no saved selection, every doctor is marked selected only on the
                        ' first IP load; on later builds the flag is False and nothing is
                        ' preselected. "And" evaluates both sides and converts the hidden string
                        ' "True" or "False".
                        If hdnOPIP.Value = "IP" And hdnIpPageFirstTimeLoad.Value Then
                            liclass = " class='Active' "
                            chkselect = " checked='checked' "
                        Else
                            liclass = ""
                            chkselect = ""
                        End If

                    End If

                    ' Doctor codes and names are HTML-encoded into data attributes and link text;
                    ' the client script reads data-docode and data-docname to make its selection.
                    docselect = docselect _
                              & "<li data-docode='" & HttpUtility.HtmlEncode(row("DO_CODE")) & "' data-docname='" & HttpUtility.HtmlEncode(StrConv(Trim(row("DOC_NAME")), VbStrConv.ProperCase)) & "'>" _
                              & "<a href='#' " & liclass & " >" _
                              & "Dr. " & HttpUtility.HtmlEncode(StrConv(Trim(row("DOC_NAME")), VbStrConv.ProperCase)) & "</a>" _
                              & "<input type='checkbox' runat='server' " & chkselect & " " & liclass & " style='float: right;margin-right: 19px;top: 3px;border-style: none;display:none'/>" _
                              & "</li>"
                Next

                ' The flag is cleared after the first build, so later calls such as
                ' btnChangeDoctor no longer select all doctors by default.
                If hdnIpPageFirstTimeLoad.Value Then
                    hdnIpPageFirstTimeLoad.Value = False
                End If

                docselect = docselect & "</ul>"
                docselect = docselect & "<input type='button' class='NewButton' id='btnDrOk' value='Ok' runat='server' style='width: 55px;margin-left: 101px;margin-top: 2px;display:none'/>"
                docselect = docselect & "<input type='button' class='NewButton' id='btnDrClose' value='Cancel' runat='server' style='width: 55px;margin-left: 4px;display:none' />"
                divDocSel.InnerHtml = docselect
                ' A style captured by the client in hdnDocSelClicked is applied once and then
                ' cleared, so the popup reopens where it was; otherwise the default hidden
                ' position is used.
                If Not String.IsNullOrEmpty(hdnDocSelClicked.Value) Then
                    divDocSel.Attributes.Add("style", hdnDocSelClicked.Value)
                    hdnDocSelClicked.Value = ""
                Else
                    divDocSel.Attributes.Add("style", "left: 142px;border-left-width: 2px;border-left-style: solid;border-left-color: red;top: 88px;display: none;")
                End If
            Else
                divDocSel.InnerHtml = ""
            End If
        Catch ex As Exception
            ' Exceptions are only logged with the method name and raw URL; labels already set
            ' before the failure keep their values.
            objGenFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds the hospital dropdown, adds a "--Select--" item with value "0" at the top, and then
    ''' selects the given code; that code must exist among the bound values or the dropdown's value
    ''' check will reject it.
    ''' </summary>
    Private Sub LoadHospital(Hocode As String)
        Dim ObjOPAdvanceBLL As New Cylaza.Mediware.CAS.Domain.OPAdvanceBLL
        Dim DtHospital As New DataTable
        DtHospital = ObjOPAdvanceBLL.GetHospital(Hocode)
        DdlHospital.DataSource = DtHospital
        DdlHospital.DataTextField = "MHC_DESC"
        DdlHospital.DataValueField = "MH_CODE"
        DdlHospital.DataBind()
        DdlHospital.Items.Insert(0, New ListItem("--Select--", "0"))
        DdlHospital.SelectedValue = Hocode

    End Sub
    ''' <summary>
    ''' Builds the accordion side menu from the user's "OP"/"E" menu rows and collects the rows
    ''' flagged as tool buttons into ToolBar1; it returns False only when an exception was logged.
    ''' </summary>
    Private Function LoadMenu() As Boolean
        Dim result As Boolean
        Dim ObjMenuBLL As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dtResult As New DataTable
        Dim strBuilder As New StringBuilder
        Dim toolbarList As List(Of ToolBarButton) = New List(Of ToolBarButton)
        Dim intPrevGroupId As Integer
        Dim strMenuUrl As String = ""
        Try
            ' Rows must arrive grouped by MenuGroupId, because a new group block is opened
            ' whenever the id differs from the previous row's id; interleaved ids would render the
            ' same group more than once.
            dtResult = ObjMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "E", "")
            If dtResult.Rows.Count > 0 Then
                strBuilder.AppendLine("<div class='MenuToolDiv'>")
                strBuilder.AppendLine("<img src='../img/CommonMenuSeletorWhite.png' style='vertical-align: middle; height: 20px;padding: 5px;'> Menu")
                strBuilder.AppendLine("</div>")
            End If
            For Each row As DataRow In dtResult.Select
                ' intPrevGroupId starts at 0, so the first row always opens a group, and a closing
                ' tag is written only once a previous group exists; group ids are therefore
                ' expected to be above zero.
                If intPrevGroupId <> row.Item("MenuGroupId") Then
                    If intPrevGroupId > 0 Then
                        strBuilder.AppendLine("</article>")
                        strBuilder.AppendLine("</div>")
                    End If

                    strBuilder.AppendLine("<div class='divMenuGroup'>")
                    strBuilder.AppendLine("<input id='ac-" & row.Item("MenuGroupId") & "' name='accordion' type='radio' />")
                    strBuilder.AppendLine("<label class='GroupTitle' for='ac-" & row.Item("MenuGroupId") & "'>" & row.Item("MenuGroup") & "</label>")
                    strBuilder.AppendLine("<article class='ac-medium'>")
                End If
                ' The query string is appended with "&" when MenuUrl already has "?"; for example
                ' "Op/Bill.aspx" with MenuId 12, ReportCode 0, group 3 and module OP gives
                ' "Op/Bill.aspx?Nsubmenuid=12&Submenuid=3&Module=OP".
                strMenuUrl = row.Item("MenuUrl")
                If row.Item("MenuUrl").ToString.IndexOf("?") > -1 Then
                    strMenuUrl = row.Item("MenuUrl") & "&"
                Else
                    strMenuUrl = row.Item("MenuUrl") & "?"
                End If
                strMenuUrl = strMenuUrl & "Nsubmenuid=" & row.Item("MenuId")
                ' Code is added only for a positive ReportCode, so a row with ReportCode 5 gets
                ' "&Code=5" inserted before Submenuid.
                If row.Item("ReportCode") > 0 Then
                    strMenuUrl = strMenuUrl & "&Code=" & row.Item("ReportCode")
                End If
                strMenuUrl = strMenuUrl & "&Submenuid=" & row.Item("MenuGroupId")
                strMenuUrl = strMenuUrl & "&Module=" & row.Item("Module")
                ' The ExtUrl class is added only when "exturl" appears after the first character
                ' of the lowercased URL; a URL that starts with it gets no class.
                strBuilder.AppendLine("<div id='" & row.Item("MenuId") & "' data-url='" & strMenuUrl & "' class='SMenu " & IIf(strMenuUrl.ToLower.IndexOf("exturl") > 0, "ExtUrl", "") & "'>" & row.Item("MenuName") & "</div>")
                ' The same built URL is reused for the tool button, so the toolbar and the menu
                ' open identical addresses.
                If row.Item("WMC_TOOLBUTTON") = "Y" Then
                    Dim toolbarMenu As New ToolBarButton
                    toolbarMenu.ButtonCaption = row.Item("MenuName")
                    toolbarMenu.ButtonUrl = strMenuUrl
                    toolbarMenu.ButtonId = row.Item("MenuId")
                    toolbarMenu.ButtonTooltip = row.Item("MenuName")
                    toolbarList.Add(toolbarMenu)
                End If
                intPrevGroupId = row.Item("MenuGroupId")
            Next
            ' Closes the last group, which the loop never closes because no later row has a
            ' different id.
            If intPrevGroupId > 0 Then
                strBuilder.AppendLine("</article>")
                strBuilder.AppendLine("</div>")
            End If
            If dtResult.Rows.Count > 0 Then
                menuContainer.InnerHtml = strBuilder.ToString
            Else
                ' With no rows, a no-rights message replaces the menu, but ToolBar1 still receives
                ' the empty button list below.
                menuContainer.InnerHtml = "<div style='margin-top:10px;padding-left:10px;font-size:12px;'>There is no menu available for you. You have no rights !<div>"
            End If
            ToolBar1.ToolButtonList = toolbarList
            result = True
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            result = False
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Registers a script block, optionally wrapped in a jQuery document-ready handler; the key is
    ''' made from the current second plus Rnd, so two calls in the same second still get different
    ''' keys unless Rnd repeats.
    ''' </summary>
    Private Sub RunScript(Script As String, Optional addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' FillHospitalInfo already copies a non-empty trimmed hdnDocCode into the session; the
    ''' assignment below then stores the untrimmed value, and it runs after the picker and labels
    ''' were rebuilt.
    ''' </summary>
    Protected Sub btnChangeDoctor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeDoctor.ServerClick
        FillHospitalInfo()

        If hdnDocCode.Value.Trim.Length > 0 Then
            Session("DoCode") = hdnDocCode.Value
        End If
    End Sub
    ''' <summary>
    ''' Shows the consultation, package-booking, appointment-conversion and refund tabs only when
    ''' the user's "OP"/"S" menu data contains the matching CMENU_UNIQUEID.
    ''' </summary>
    Private Sub LoadTopMenu()
        Dim ObjMenuBLL As New Cylaza.Mediware.CAS.Domain.MenuBLL
        Dim dtResult As New DataTable
        ' All four tabs are hidden first, so a failed query or a missing id leaves them hidden
        ' rather than visible.
        liCR.Visible = False
        PB.Visible = False
        liPR.Visible = False
        liAppList.Visible = False
        Try
            dtResult = ObjMenuBLL.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "OP", "S", "")
            If dtResult.Rows.Count > 0 Then
                For rowId = 0 To dtResult.Rows.Count - 1
                    ' Ids are compared exactly as written, case and spelling included, against the
                    ' values stored in the menu data.
                    If dtResult.Rows(rowId)("CMENU_UNIQUEID").ToString() = "SHOW_CONSULTAITON_TAB" Then
                        liCR.Visible = True
                    End If
                    If dtResult.Rows(rowId)("CMENU_UNIQUEID").ToString() = "SHOW_PACKAGEBOOKING_TAB" Then
                        PB.Visible = True
                    End If
                    If dtResult.Rows(rowId)("CMENU_UNIQUEID").ToString() = "SHOW_APPOINTMENTCONVERSION_TAB" Then
                        liAppList.Visible = True
                    End If
                    If dtResult.Rows(rowId)("CMENU_UNIQUEID").ToString() = "SHOW_OPREFUNDREQ_TAB" Then
                        liPR.Visible = True
                    End If
                Next
            End If
        Catch ex As Exception
            Dim gen As New GenFunction
            gen.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message + " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
