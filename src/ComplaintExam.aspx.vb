Imports System.Data
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web.UI.WebControls
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.Services
Imports System
Imports System.Web

Partial Class EMR_ComplaintExam
    Inherits System.Web.UI.Page
#Region "  Page Events  "
    ''' <summary>
    ''' Runs on every request. Only a first load builds the screen; a postback just sets hdnChanged
    ''' to "1" and relies on the controls restoring their own posted state. On a first load the
    ''' order matters: the HIDEDURATION flag and the follow-up tick are set before LoadItems and
    ''' LoadComplaints read them. After that, the dynamic form buttons, the favourites button and
    ''' the mandatory toggle are set. Any exception is logged and swallowed, so whatever setup step
    ''' failed is simply left undone on the rendered page.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim File As New GenFunction
            ' Runs before any session or query-string value is read, on postbacks as well as on
            ' first loads.
            File.CheckSession()
            If Not IsPostBack Then
                Dim DtUserMenu As New DataTable
                Dim oMenus As New MenuBLL
                ' The user's menu rows serve here as feature switches: the presence of a row with
                ' a given CMENU_UNIQUEID turns a feature on. The same call, with the same
                ' arguments, is repeated further down for the Type 1 and Type 10 checks.
                DtUserMenu = oMenus.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "WE", "S", "")
                If DtUserMenu.Rows.Count > 0 Then
                    ' The hidden flag must be set before LoadComplaints binds the repeater.
                    ' rptComplaintExam_ItemDataBound reads it during that bind, in its Case Else
                    ' branch, to hide the duration column.
                    If DtUserMenu.Select("CMENU_UNIQUEID='HIDEDURATION'").Count > 0 Then
                        Me.HdnHideDuration.Value = "Y"
                    End If
                End If
                ' This is a string comparison, so only the exact text "10" takes this branch. The
                ' numeric test at 53 differs: there "01" would also equal 1.
                If Request("Type") = "10" Then
                    Dim strStatus As String = ""
                    Dim objCaredesk As New CareDeskBLL
                    Dim objOpConsultBll As New OpConsultBLL
                    ' The free-visit status decides the follow-up tick first. Only when that
                    ' status is not "Y" does the code fall back to checking earlier visits.
                    strStatus = objCaredesk.LoadFreeVisitStatus(Request("VisitNo"), Request("DoCode"))
                    ' chkFollowup must be settled before LoadItems runs at 50, because LoadItems
                    ' passes its state as the follow-up filter for the checklist items.
                    chkFollowup.Checked = IIf(strStatus = "Y", True, False)
                    If strStatus <> "Y" Then
                        Dim DtOpVisits As New DataTable
                        Dim DtOpConsult As New OpConsultDto
                        ' The consultation is fetched with the "N" flag only to obtain its OpnKey.
                        ' That key scopes the earlier-visit lookup on the next line.
                        DtOpConsult = objOpConsultBll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
                        DtOpVisits = objOpConsultBll.GetOpVisits(Request("pt_no"), Request("DoCode"), DtOpConsult.OpnKey)
                        If DtOpVisits.Rows.Count > 0 Then
                            ' The DoCode from the query string is placed into the filter text
                            ' inside single quotes. Any earlier visit with that same doctor code
                            ' marks this visit as a follow-up.
                            If DtOpVisits.Select("DoCode='" & Request("DoCode") & "'", "").Length > 0 Then
                                chkFollowup.Checked = True
                            End If
                        End If
                    End If
                Else
                    ' For every type other than "10", follow-up never applies. The checkbox is
                    ' forced off and its container is hidden on the client once the document is
                    ' ready.
                    chkFollowup.Checked = False
                    RunScript("$('#divFollowup').hide();", True)
                End If
                ' This only registers a client script when the visit is not editable. The
                ' server-side loads that follow still run, so the data is shown, just disabled in
                ' the browser.
                DisableControls()
                ' LoadItems must bind the checklist before LoadComplaints. LoadComplaints ticks
                ' checklist entries that match the bound rows. The AutoSelect path also reads the
                ' data- attributes that LoadItems puts on each entry.
                LoadItems()
                LoadComplaints()
                ' Records how many rows the screen opened with. Save compares this count at 995,
                ' so an empty repeater can still be saved when rows existed at load time, while a
                ' screen that opened empty and stayed empty is refused.
                hidRptRowCount.Value = rptComplaintExam.Items.Count
                ' Here a string is compared with an integer, which converts the query value to a
                ' number. So "1" and "01" both match, but a non-numeric Type raises an exception
                ' that the outer Catch logs.
                If Request("Type") = 1 Then
                    Dim DtUserMenuFrm As New DataTable
                    Dim oMenusfrm As New MenuBLL
                    DtUserMenuFrm = oMenusfrm.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "WE", "S", "")
                    Dim MenufrmRow As DataRow
                    If DtUserMenuFrm.Rows.Count > 0 Then
                        ' Each menu row is examined. GYNODYNFORM reveals the gynaecology button
                        ' and OBSTDYNFORM the obstetrics button; both also show divPaediatric.
                        ' Rows with any other ID are ignored.
                        For Each MenufrmRow In DtUserMenuFrm.Select()
                            If MenufrmRow("CMENU_UNIQUEID") = "GYNODYNFORM" Then
                                btnGynaecology.Visible = True
                                divPaediatric.Visible = True
                                ' The MENUURL is attached as a data-dynformurl attribute only when
                                ' it is neither DBNull nor blank after trimming. Otherwise the
                                ' button is shown with no URL attribute.
                                If Not IsDBNull(MenufrmRow("MENUURL")) Then
                                    If Not MenufrmRow("MENUURL").ToString.Trim.Length = 0 Then
                                        btnGynaecology.Attributes.Add("data-dynformurl", MenufrmRow("MENUURL"))
                                    End If
                                End If
                            ElseIf MenufrmRow("CMENU_UNIQUEID") = "OBSTDYNFORM" Then
                                btnObstetrics.Visible = True
                                divPaediatric.Visible = True
                                If Not IsDBNull(MenufrmRow("MENUURL")) Then
                                    If Not MenufrmRow("MENUURL").ToString.Trim.Length = 0 Then
                                        btnObstetrics.Attributes.Add("data-dynformurl", MenufrmRow("MENUURL"))
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                Dim objset As New SettingsBLL
                Dim setdto As New DoctorSettingsDto
                ' These doctor settings are keyed by the query-string DoCode. The same settings
                ' lookup is made again inside LoadComplaints.
                setdto = objset.GetDoctorSettings(Request("DoCode"))
                ' When favourite management is off, the page header block is hidden with an inline
                ' style as well as the button itself.
                If setdto.ComplainExamManageFavour = True Then
                    btnMangeFav.Visible = True
                Else
                    btnMangeFav.Visible = False
                    divPageHader.Style.Add("display", "none")
                End If
                ' Copies the doctor's LoadHistory setting into a hidden field so that client
                ' script can read it. The server code does not use this value again.
                hdnDocPrevLdSttg.Value = setdto.LoadHistory
                If Request("Type") = 10 Then
                    Dim oMenusUm As New MenuBLL
                    Dim dtUserMenusUm As New DataTable
                    dtUserMenusUm = oMenusUm.GetUserMenuData(Session("HoCode"), Session("UserCode"), Session("UserName"), "WE", "S", "")
                    If dtUserMenusUm.Rows.Count > 0 Then
                        ' The mandatory-field checkbox and its label are hidden when the user
                        ' lacks an EDITMANDATORY menu row. If the menu query returns no rows at
                        ' all, this check is skipped and both stay visible.
                        If dtUserMenusUm.Select("CMENU_UNIQUEID='EDITMANDATORY'").Count <= 0 Then
                            RunScript("$('#chkManFld').css('display','none');$('#lblManFld').css('display','none');", True)
                        End If
                    End If
                End If
            Else
                ' The only server-side effect of a postback in Page_Load. The client can read this
                ' value to tell that the page has posted back at least once.
                hdnChanged.Value = "1"
            End If
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds the working rows for the repeater. It first loads the entries saved for this
    ''' consultation; if there are none, it carries over previous items whose settings allow it. It
    ''' then binds the patient's earlier entries for the current Type, fills vitals, sets titles,
    ''' ticks matching checklist entries, applies AutoSelect and marks mandatory detail fields. It
    ''' returns True on success and False after logging an exception. Page_Load and
    ''' btnFollowup_ServerClick ignore that result.
    ''' </summary>
    Private Function LoadComplaints() As Boolean
        Try
            Dim DTSetting As New DoctorSettingsDto
            Dim objSetting As New SettingsBLL
            DTSetting = objSetting.GetDoctorSettings(Request("DoCode"))
            Dim oEMRItemBll As New EMRItemBLL
            Dim strPrevItems As String = ""
            Dim DtOpconsult As New OpConsultDto
            Dim objOpConsultBll As New OpConsultBLL
            Dim DtResult As New DataTable
            Dim DtPrev As New DataTable
            Dim DtDynItem As New DataTable

            Dim iIndex, iIndex1, iRowCount As Integer
            Dim rptRows As DataRow
            Dim strPastHistory As String
            strPastHistory = ""
            Dim iRowAdded As Integer
            Dim DtDyn As New DataTable
            iRowCount = 0
            ' The consultation's OpnKey keys both the current-entry and previous-entry loads
            ' below. The query-string VisitNo, pt_no and DoCode identify the consultation.
            DtOpconsult = objOpConsultBll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            ' These column names are the fields the repeater binds, and LoadRepeater and
            ' rptComplaintExam_ItemCommand rebuild the same shape. A column added or renamed here
            ' has to change in all three places.
            DtResult.Columns.Add("Slno")
            DtResult.Columns.Add("Desc")
            DtResult.Columns.Add("ItemSlno")
            DtResult.Columns.Add("Period")
            DtResult.Columns.Add("PeriodType")
            DtResult.Columns.Add("Details")
            DtResult.Columns.Add("RepKey")
            DtResult.Columns.Add("EDC_CONTROLTYPE")
            DtResult.Columns.Add("EDC_CONTROLDATA")
            ' EDN_ORDER is typed Int32 so that Select(..., "EDN_ORDER") sorts numerically. For
            ' example, order 10 sorts after 9, whereas as text "10" would come before "9".
            DtResult.Columns.Add("EDN_ORDER", GetType(System.Int32))

            ' Only Type "10" looks up which item serial holds past history. Rows with that serial
            ' get RepKey PASTHISTORY, which rptComplaintExam_ItemDataBound uses to pre-fill their
            ' details.
            If Not Request("Type") = Nothing Then
                If Request("Type") = "10" Then
                    Dim ObjEMR As New EMRItemBLL
                    Dim DtReq As DataTable
                    DtReq = ObjEMR.GetEMRPastHistoryColumn("10", "PASTHISTORY")
                    ' Rows.Count is used as a Boolean here, so any non-zero count counts as true.
                    If DtReq.Rows.Count Then
                        strPastHistory = DtReq.Rows(0).Item("EDN_SLNO")
                    End If
                End If
            End If
            ' An empty strPrevItems asks for the entries saved for this consultation. The later
            ' calls pass "Previous" to ask for earlier items instead.
            DtPrev = oEMRItemBll.LoadCompExam(DtOpconsult.OpnKey, Val(Request("Type")), Request("pt_no"), Request("DoCode"), strPrevItems, "", 0)
            If DtPrev.Rows.Count > 0 Then
                If Not IsDBNull(DtPrev.Rows(DtPrev.Rows.Count - 1).Item("ITEMSLNO")) Then
                    ' Seeds the client-side serial used for rows typed into the footer: the
                    ' ITEMSLNO of the last returned row plus 5. Because + binds tighter than &,
                    ' this is a numeric sum: a last serial of 120 writes 125. AddRow then raises
                    ' the value by a further 5 on each add.
                    RunScript("$('#hdnCompSerial').val('" & DtPrev.Rows(DtPrev.Rows.Count - 1).Item("ITEMSLNO") + 5 & "');", True)
                End If
                ' iRowAdded = 1 means the consultation already had saved rows. That suppresses the
                ' carry-over of previous items at 244 and 286.
                iRowAdded = 1
            Else
                iRowAdded = 0
            End If
            For iIndex = 0 To DtPrev.Rows.Count - 1
                iRowCount = iRowCount + 1
                rptRows = DtResult.NewRow
                ' Slno is a fresh 1-based display number, independent of the stored ITEMSLNO. For
                ' example, saved serials 40, 45 and 90 display as 1, 2 and 3.
                rptRows("Slno") = iRowCount
                rptRows("Desc") = DtPrev.Rows(iIndex).Item("DESCRIPTION")
                rptRows("ItemSlno") = DtPrev.Rows(iIndex).Item("ITEMSLNO")
                rptRows("Period") = DtPrev.Rows(iIndex).Item("PERIOD")
                rptRows("PeriodType") = DtPrev.Rows(iIndex).Item("PERIODTYPE")
                rptRows("Details") = DtPrev.Rows(iIndex).Item("REMARKS")
                If (DtPrev.Rows(iIndex).Item("ITEMSLNO").ToString = strPastHistory) Then
                    rptRows("RepKey") = "PASTHISTORY"
                Else
                    rptRows("RepKey") = ""
                End If
                rptRows("EDC_CONTROLTYPE") = DtPrev.Rows(iIndex).Item("EDC_CONTROLTYPE")
                rptRows("EDC_CONTROLDATA") = DtPrev.Rows(iIndex).Item("EDC_CONTROLDATA")
                ' Val over ToString turns a DBNull order into 0, so unordered rows sort first when
                ' Order=Y.
                rptRows("EDN_ORDER") = Val(DtPrev.Rows(iIndex).Item("EDN_ORDER").ToString)
                DtResult.Rows.Add(rptRows)
            Next
            ' With Order=Y, the repeater binds an array of DataRows sorted by EDN_ORDER. Otherwise
            ' it binds the table in the order the query returned.
            If Request("Order") = "Y" Then
                rptComplaintExam.DataSource = DtResult.Select("", "EDN_ORDER")
            Else
                rptComplaintExam.DataSource = DtResult
            End If
            rptComplaintExam.DataBind()
            ' Runs after DataBind, because it decorates the repeater items and those exist only
            ' once bound. Rows bound later in this method are not covered by this call.
            SetMandatory()
            ' For Types 1 to 6 and 10, the patient's earlier entries of this Type are bound into
            ' rptPreviousComplaints, and the section is shown only when there are any. Vitals are
            ' filled for Types 1 and 10 and for any other Type via the Else at 283. Types 2 to 6
            ' hide the vitals block.
            If Val(Request("Type")) = 1 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                FillVitals()
            ElseIf Val(Request("Type")) = 2 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                divVitals.Visible = False
            ElseIf Val(Request("Type")) = 3 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                divVitals.Visible = False
            ElseIf Val(Request("Type")) = 4 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                divVitals.Visible = False
            ElseIf Val(Request("Type")) = 5 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                divVitals.Visible = False
            ElseIf Val(Request("Type")) = 6 Then
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                divVitals.Visible = False
            ElseIf Val(Request("Type")) = 10 Then
                ' A second EDMItemBLL instance is created here and used only for the per-item
                ' LoadPrevData lookups inside this branch.
                Dim oEMRItemBll1 As New EMRItemBLL
                DtPrev = oEMRItemBll.LoadCompExamByPatientNo(DtOpconsult.OpnKey, Request("pt_no"), Val(Request("Type")))
                If DtPrev.Rows.Count > 0 Then
                    divPrevious_Entries.Visible = True
                    rptPreviousComplaints.DataSource = DtPrev
                    rptPreviousComplaints.DataBind()
                End If
                FillVitals()
                ' The Type 10 carry-over runs only when the consultation has no saved rows. Every
                ' previous item whose settings lookup returns rows is added. Its REMARKS are
                ' copied into Details only when the matching setting row has
                ' EDC_LOADPREVCOMPLAINTS = "Y"; otherwise the row is added with empty details.
                If iRowAdded = 0 Then
                    strPrevItems = "Previous"
                    DtDynItem = oEMRItemBll.LoadCompExam(DtOpconsult.OpnKey, Val(Request("Type")), Request("pt_no"), Request("DoCode"), strPrevItems, "", 0)
                    If DtDynItem.Rows.Count > 0 Then
                        Dim lngprevItem As Long
                        For iIndex = 0 To DtDynItem.Rows.Count - 1
                            iRowCount = iRowCount + 1
                            rptRows = DtResult.NewRow
                            rptRows("Slno") = iRowCount
                            rptRows("Desc") = DtDynItem.Rows(iIndex).Item("DESCRIPTION")
                            rptRows("ItemSlno") = DtDynItem.Rows(iIndex).Item("ITEMSLNO")
                            rptRows("Period") = DtDynItem.Rows(iIndex).Item("PERIOD")
                            rptRows("PeriodType") = DtDynItem.Rows(iIndex).Item("PERIODTYPE")
                            rptRows("EDC_CONTROLTYPE") = DtDynItem.Rows(iIndex).Item("EDC_CONTROLTYPE")
                            rptRows("EDC_CONTROLDATA") = DtDynItem.Rows(iIndex).Item("EDC_CONTROLDATA")
                            rptRows("EDN_ORDER") = Val(DtDynItem.Rows(iIndex).Item("EDN_ORDER").ToString)
                            lngprevItem = DtDynItem.Rows(iIndex).Item("ITEMSLNO")
                            ' Fetches the doctor's settings for this single item. The inner loop
                            ' then keeps only the setting row whose EDN_SLNO equals the item's
                            ' serial.
                            DtDyn = oEMRItemBll1.LoadPrevData(Request("DoCode"), lngprevItem)
                            If DtDyn.Rows.Count > 0 Then
                                For iIndex1 = 0 To DtDyn.Rows.Count - 1
                                    If DtDyn.Rows(iIndex1).Item("EDN_SLNO") = DtDynItem.Rows(iIndex).Item("ITEMSLNO") Then
                                        If DtDyn.Rows(iIndex1).Item("EDC_LOADPREVCOMPLAINTS") = "Y" Then
                                            rptRows("Details") = DtDynItem.Rows(iIndex).Item("REMARKS")
                                        End If
                                    Else
                                    End If
                                Next
                                ' The row is added once, after all setting rows have been checked.
                                ' So in Type 10 an item is listed even when carry-over is off,
                                ' just without its details.
                                DtResult.Rows.Add(rptRows)
                            End If
                        Next
                        ' The repeater is rebound here so that it shows the carried-over rows.
                        ' Until now it still showed the empty result of the first bind.
                        If Request("Order") = "Y" Then
                            rptComplaintExam.DataSource = DtResult.Select("", "EDN_ORDER")
                        Else
                            rptComplaintExam.DataSource = DtResult
                        End If
                        rptComplaintExam.DataBind()
                    End If
                End If
            Else
                FillVitals()
            End If

            ' Carry-over for every other Type. Unlike Type 10, a previous item is added only when
            ' a matching setting row has EDC_LOADPREVCOMPLAINTS = "Y". Items without that setting
            ' are left out altogether.
            If iRowAdded = 0 And Val(Request("Type")) <> 10 Then
                Dim oEMRItemBll1 As New EMRItemBLL
                strPrevItems = "Previous"
                DtDynItem = oEMRItemBll.LoadCompExam(DtOpconsult.OpnKey, Val(Request("Type")), Request("pt_no"), Request("DoCode"), strPrevItems, "", 0)
                If DtDynItem.Rows.Count > 0 Then
                    Dim lngprevItem As Long
                    For iIndex = 0 To DtDynItem.Rows.Count - 1
                        iRowCount = iRowCount + 1
                        rptRows = DtResult.NewRow
                        rptRows("Slno") = iRowCount
                        rptRows("Desc") = DtDynItem.Rows(iIndex).Item("DESCRIPTION")
                        rptRows("ItemSlno") = DtDynItem.Rows(iIndex).Item("ITEMSLNO")
                        rptRows("Period") = DtDynItem.Rows(iIndex).Item("PERIOD")
                        rptRows("PeriodType") = DtDynItem.Rows(iIndex).Item("PERIODTYPE")
                        rptRows("EDC_CONTROLTYPE") = DtDynItem.Rows(iIndex).Item("EDC_CONTROLTYPE")
                        rptRows("EDC_CONTROLDATA") = DtDynItem.Rows(iIndex).Item("EDC_CONTROLDATA")
                        rptRows("EDN_ORDER") = Val(DtDynItem.Rows(iIndex).Item("EDN_ORDER").ToString)
                        lngprevItem = DtDynItem.Rows(iIndex).Item("ITEMSLNO")
                        DtDyn = oEMRItemBll1.LoadPrevData(Request("DoCode"), lngprevItem)
                        If DtDyn.Rows.Count > 0 Then
                            For iIndex1 = 0 To DtDyn.Rows.Count - 1
                                If DtDyn.Rows(iIndex1).Item("EDN_SLNO") = DtDynItem.Rows(iIndex).Item("ITEMSLNO") Then
                                    If DtDyn.Rows(iIndex1).Item("EDC_LOADPREVCOMPLAINTS") = "Y" Then
                                        rptRows("Details") = DtDynItem.Rows(iIndex).Item("REMARKS")
                                        DtResult.Rows.Add(rptRows)
                                    End If
                                Else
                                End If
                            Next
                        End If
                    Next
                    If Request("Order") = "Y" Then
                        rptComplaintExam.DataSource = DtResult.Select("", "EDN_ORDER")
                    Else
                        rptComplaintExam.DataSource = DtResult
                    End If
                    rptComplaintExam.DataBind()
                End If
            End If
            ' Must run after binding. It writes into the header item of the repeater and checks
            ' whether rptPreviousComplaints has items.
            SetScreenInfo()
            Dim iIndexCounter, iCounter As Integer
            Dim li As ListItem
            For iCounter = 0 To rptComplaintExam.Items.Count - 1
                For Each li In chkItems.Items
                    ' The checklist value and the row serial are compared as numbers, so "12" and
                    ' "12.0" match. Already-ticked entries are left as they are, and the result is
                    ' that every bound row's item appears ticked.
                    If CDbl(li.Value) = Val(CType(rptComplaintExam.Items(iCounter).FindControl("txtItemSlno"), System.Web.UI.HtmlControls.HtmlInputHidden).Value) And li.Selected = False Then
                        li.Selected = True
                    End If
                Next
            Next
            ' AutoSelect hides the checklist, ticks every entry and rebuilds the rows through
            ' LoadRepeater, so every listed item gets a row. It then hides the footer's trFooter,
            ' which removes free-text adding, and focuses the first row's details.
            If Request("AutoSelect") = "Y" Then
                chkItems.Visible = False
                Dim li1 As ListItem
                For Each li1 In chkItems.Items
                    li1.Selected = True
                Next
                LoadRepeater()
                ' The repeater's last child control is its footer item, which is why
                ' Controls.Count - 1 is used to reach it.
                rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1).FindControl("trFooter").Visible = False
                If rptComplaintExam.Items.Count > 0 Then
                    rptComplaintExam.Items(0).FindControl("txtDetails").Focus()
                End If
            End If

            ' For Type 10, the mandatory marking is applied again, to the rows as finally bound.
            ' That covers rows added by carry-over or by AutoSelect after SetMandatory ran at 186.
            If Val(Request("Type")) = 10 Then
                Dim oMandBll As New EMRItemBLL
                Dim dtManda As New DataTable
                dtManda = oMandBll.CheckMandatory(Request("DoCode"), Request("Type"))
                If dtManda.Rows.Count > 0 Then
                    If dtManda.Select("EDC_MANDATORYCOMPLAINTS='Y'").Count > 0 Then
                        If rptComplaintExam.Items.Count > 0 Then
                            Dim iItemCount, iCount As Integer
                            For iItemCount = 0 To rptComplaintExam.Items.Count - 1
                                Dim item As RepeaterItem
                                item = rptComplaintExam.Items(iItemCount)
                                Dim lngItemSlno As Long = Val(CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value)
                                DtDyn = oMandBll.LoadPrevData(Request("DoCode"), lngItemSlno)
                                If DtDyn.Rows.Count > 0 Then
                                    For iCount = 0 To DtDyn.Rows.Count - 1
                                        ' EDN_SLNO is compared with the hidden field's raw string
                                        ' through late binding, whereas SetMandatory compares
                                        ' against Val of the same value.
                                        If DtDyn.Rows(iCount).Item("EDN_SLNO") = CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value Then
                                            If DtDyn.Rows(iCount).Item("EDC_MANDATORYCOMPLAINTS") = "Y" Then
                                                Dim txtDesc As HtmlTextArea = CType(item.FindControl("txtDetails"), HtmlTextArea)
                                                ' Appends " Mandatory" to the existing class list.
                                                ' Save looks for this marker at 1024 before it
                                                ' insists on details.
                                                txtDesc.Attributes.Add("class", txtDesc.Attributes("class") & " Mandatory")
                                            End If
                                        Else
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the item checklist. It tries the doctor's favourites first and falls back to all items
    ''' of this Type, filtered in both cases by the follow-up flag. It tags each entry with control
    ''' type, format and sort order, then re-ticks the entries that already have repeater rows. The
    ''' message label tells the user which source was shown, or that there are no items at all.
    ''' </summary>
    Private Function LoadItems() As Boolean
        Dim oEMRItemBLL As New EMRItemBLL
        Dim DtResult As New DataTable
        Try
            Dim hidItemSlno As HtmlInputHidden
            Dim iIndex, iIndex1 As Integer
            Dim blnSelected As Boolean
            Dim strFavPriority As String = ""
            Dim strFollowUp As String = ""
            Dim strItemSlno As String
            Dim RptIndex As Integer
            ' The follow-up state chosen in Page_Load, or toggled before btnFollowup_ServerClick,
            ' decides which items appear. That is why this method has to run after chkFollowup is
            ' settled.
            strFollowUp = IIf(chkFollowup.Checked, "Y", "N")
            ' Favourites are keyed by the session's DoCode. The item and settings lookups
            ' elsewhere on this page use the query-string DoCode.
            DtResult = oEMRItemBLL.GetEmrFavouriteItems(Val(Request("Type")), Session("DoCode"), "", strFollowUp)
            If DtResult.Rows.Count = 0 Then
                lblFavMessage.InnerText = "No Items in your favourites. Shown all items."
                DtResult = oEMRItemBLL.GetEmrItems(Request("Type"), "", "", strFollowUp)
                If DtResult.Rows.Count = 0 Then
                    lblFavMessage.InnerText = "No Items added."
                End If
            Else
                lblFavMessage.InnerText = "Items shown from your favourites."
            End If
            chkItems.RepeatColumns = 5
            chkItems.DataSource = DtResult
            chkItems.DataTextField = "EDC_DESC"
            chkItems.DataValueField = "EDN_SLNO"
            chkItems.DataBind()
            ' Copies EDC_CONTROLTYPE, EDC_CONTROLDATA and EDN_ORDER from each data row onto the
            ' checklist entry with the same EDN_SLNO, with DBNull becoming "". LoadRepeater builds
            ' new rows from these attributes without querying again. Exit For stops at the first
            ' entry that matches.
            For iIndex = 0 To DtResult.Rows.Count - 1
                For iIndex1 = 0 To chkItems.Items.Count - 1
                    strItemSlno = chkItems.Items(iIndex1).Value
                    If DtResult.Rows(iIndex).Item("EDN_SLNO").ToString = chkItems.Items(iIndex1).Value Then
                        chkItems.Items(iIndex1).Attributes.Add("data-controlType", "" & IIf(Not IsDBNull(DtResult.Rows(iIndex).Item("EDC_CONTROLTYPE")), DtResult.Rows(iIndex).Item("EDC_CONTROLTYPE").ToString, "") & "")
                        chkItems.Items(iIndex1).Attributes.Add("data-controlFormat", "" & IIf(Not IsDBNull(DtResult.Rows(iIndex).Item("EDC_CONTROLDATA")), DtResult.Rows(iIndex).Item("EDC_CONTROLDATA").ToString, "") & "")
                        chkItems.Items(iIndex1).Attributes.Add("data-sortorder", "" & IIf(Not IsDBNull(DtResult.Rows(iIndex).Item("EDN_ORDER")), DtResult.Rows(iIndex).Item("EDN_ORDER").ToString, "") & "")
                        Exit For
                    End If
                Next
            Next
            ' Rebinding the checklist clears its ticks. This loop restores a tick for every entry
            ' that has a repeater row. On the first load the repeater is still empty, so nothing
            ' is ticked here.
            If rptComplaintExam.Items.Count > 0 Then
                For RptIndex = 0 To rptComplaintExam.Items.Count - 1
                    hidItemSlno = rptComplaintExam.Items(RptIndex).FindControl("txtItemSlno")
                    For iIndex = 0 To chkItems.Items.Count - 1
                        If chkItems.Items(iIndex).Value = hidItemSlno.Value Then
                            chkItems.Items(iIndex).Selected = True
                        End If
                    Next
                Next
            End If
            Return True
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Parses VisitDate as dd/MM/yyyy and leaves early if it fails, which leaves the vitals block
    ''' as it was. Otherwise it loads the patient's vitals for that date and binds three repeaters.
    ''' Each repeater keeps only the rows where at least one of its own group of readings is
    ''' non-zero, newest entry first.
    ''' </summary>
    Private Function FillVitals() As Boolean
        Try
            Dim VitalDto As New VitalsDto
            Dim VitalBll As New VitalsBLL
            Dim DtVitals As New DataTable
            Dim DtReadings As New DataTable
            Dim strSelect As String = ""
            Dim DateObj As New ClassDbFunctions
            Dim DTHospSettings As New HospitalSettingsDto
            Dim objSettings As New SettingsBLL
            DTHospSettings = objSettings.GetHospitalSettings()
            Dim VisitDate As Date
            If Not DateObj.ConvertToDate(Request("VisitDate"), VisitDate, "dd/MM/yyyy") Then
                Exit Function
            End If
            DtVitals = VitalBll.RetrieveByVisitDate(Request("PT_No"), 5, VisitDate, "", "")
            ' The block is hidden first and then shown again by whichever group binds at least one
            ' row. So it is visible only when some reading exists.
            divVitals.Visible = False

            ' A row appears in the first group when any of these readings is non-zero. For
            ' example, a row whose only reading is a non-zero SPO2 shows in the third group alone.
            strSelect = "Temperature<>0 or Pulse<>0 or Respiration<>0 or SBP<>0 or DBP<>0 or Weight<>0 or Height<>0 or BMI<>0 or BSA<>0"
            rptVitals1.DataSource = DtVitals.Select(strSelect, "ENT_DATE desc")
            rptVitals1.DataBind()
            If rptVitals1.Items.Count = 0 Then
                rptVitals1.Visible = False
            Else
                rptVitals1.Visible = True
                divVitals.Visible = True
                ' Controls(0).Controls(0) is the first child of the header item. The temperature
                ' unit there reads F only when the hospital default is "F"; any other setting,
                ' including none, shows C.
                Dim itm As Control = rptVitals1.Controls(0).Controls(0)
                CType(itm.FindControl("lblTempUnit"), HtmlControls.HtmlGenericControl).InnerHtml = IIf(DTHospSettings.DefaultUnitOfTemp = "F", "F", "C")
                itm = Nothing
            End If

            strSelect = "HR<>0 or HEADC<>0 or BirthWeight<>0 or WaistC<>0 or HIPC<>0 or MIDARMC<>0 or HEADNECKC<>0"
            rptVitals2.DataSource = DtVitals.Select(strSelect, "ENT_DATE desc")
            rptVitals2.DataBind()
            If rptVitals2.Items.Count = 0 Then
                rptVitals2.Visible = False
            Else
                rptVitals2.Visible = True
                divVitals.Visible = True
            End If

            strSelect = "SPO2<>0 or BGLEVEL<>0 or PAINSCORE<>0 or CRT<>0"
            rptVitals3.DataSource = DtVitals.Select(strSelect, "ENT_DATE desc")
            rptVitals3.DataBind()
            If rptVitals3.Items.Count = 0 Then
                rptVitals3.Visible = False
            Else
                rptVitals3.Visible = True
                divVitals.Visible = True
            End If
            Return True
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the page title, the header label of the description column and hdnMessage from the
    ''' Type. hdnMessage supplies the noun used in warnings such as "Enter Complaint" at 761. Type
    ''' 7, and any other value not listed, takes Case Else and uses the MenuName query value when it
    ''' is present.
    ''' </summary>
    Private Function SetScreenInfo() As Boolean
        Try
            txtScreenType.Value = Request("Type")
            Select Case Val(Request("Type"))
                Case 1
                    lblTitle.InnerText = "Chief Complaints"
                    ' The header label is reached through the header item, so the repeater must
                    ' already be bound. The previous-entries header is relabelled only when that
                    ' repeater has rows.
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Chief Complaints"
                    If rptPreviousComplaints.Items.Count > 0 Then
                        CType(rptPreviousComplaints.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Chief Complaints"
                    End If
                    hdnMessage.Value = "Complaint"
                Case 2
                    lblTitle.InnerText = "History of Complaints"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "History of Complaints"
                    hdnMessage.Value = "Complaint"
                Case 3
                    lblTitle.InnerText = "Past Medical History"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Past Medical History"
                    If rptPreviousComplaints.Items.Count > 0 Then
                        CType(rptPreviousComplaints.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Previous Medical History"
                    End If
                    hdnMessage.Value = "Medical History"
                Case 4
                    lblTitle.InnerText = "Past Surgical History"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Past Surgical History"
                    If rptPreviousComplaints.Items.Count > 0 Then
                        CType(rptPreviousComplaints.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Previous Surgical History"
                    End If
                    hdnMessage.Value = "Surgical History"
                Case 5
                    lblTitle.InnerText = "Review of systems"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Review of systems"
                    hdnMessage.Value = "Item"
                Case 6
                    lblTitle.InnerText = "Physical Examination "
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Physical Examination"
                    hdnMessage.Value = "Item"
                Case 8
                    lblTitle.InnerText = "Reports and Notes"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Reports and Notes"
                    hdnMessage.Value = "Item"
                Case 10
                    lblTitle.InnerText = "Complaints and Exam"
                    CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Type"
                    hdnMessage.Value = "Item"
                Case Else
                    If Len(Request("MenuName")) > 0 Then
                        lblTitle.InnerText = Request("MenuName")
                        ' Label.Text writes its value as it stands, so MenuName is HTML-encoded
                        ' explicitly here. lblTitle's InnerText encodes on its own.
                        CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = HttpUtility.HtmlEncode(Request("MenuName"))
                    Else
                        lblTitle.InnerText = "Chief Complaint"
                        CType(rptComplaintExam.Controls(0).Controls(0).FindControl("lblDescriptionTitle"), Label).Text = "Chief Complaint"
                    End If
                    txtScreenType.Value = Request("Type")
                    hdnMessage.Value = "Item"
            End Select
        Catch ex As Exception
            ' The exception is re-raised with its message only. The calling method's Catch logs
            ' it, which makes that caller report failure.
            Throw New Exception(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' A change to the checklist rebuilds the rows from the checklist and then marks mandatory
    ''' fields again, because the rebind replaces the decorated items.
    ''' </summary>
    Protected Sub chkItems_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkItems.SelectedIndexChanged
        LoadRepeater()
        SetMandatory()
    End Sub
    ''' <summary>
    ''' Merges the checklist into the repeater. Existing rows keep their entered values when their
    ''' item is still ticked or not in the checklist at all, such as free-text rows. Rows whose item
    ''' was unticked are dropped, and newly ticked items are appended. Example: rows A (ticked), B
    ''' (now unticked) and X (free text), with A and C ticked in the list, give A, X and C,
    ''' renumbered 1, 2 and 3.
    ''' </summary>
    Private Function LoadRepeater() As Boolean
        Dim DtResult As New DataTable
        Dim ItemChecked As Boolean = False
        Dim RptRows As DataRow
        Dim hidItemSlno As HtmlInputHidden
        Dim blnDelete As Boolean
        Dim RptIndex As Integer
        Dim iSlno As Integer
        Dim strPastHistory As String = ""
        DtResult.Columns.Add("Slno")
        DtResult.Columns.Add("Desc")
        DtResult.Columns.Add("ItemSlno")
        DtResult.Columns.Add("Period")
        DtResult.Columns.Add("PeriodType")
        DtResult.Columns.Add("Details")
        DtResult.Columns.Add("RepKey")
        DtResult.Columns.Add("EDC_CONTROLTYPE")
        DtResult.Columns.Add("EDC_CONTROLDATA")
        DtResult.Columns.Add("EDN_ORDER", GetType(System.Int32))
        If Not Request("Type") = Nothing Then
            If Request("Type") = "10" Then
                Dim ObjEMR As New EMRItemBLL
                Dim DtReq As DataTable
                DtReq = ObjEMR.GetEMRPastHistoryColumn("10", "PASTHISTORY")
                If DtReq.Rows.Count Then
                    strPastHistory = DtReq.Rows(0).Item("EDN_SLNO")
                End If
            End If
        End If
        ' With no rows yet, one row is created for each ticked entry, in checklist order. Period
        ' and PeriodType start at "0", and the control data comes from the attributes set by
        ' LoadItems.
        If rptComplaintExam.Items.Count = 0 Then
            For Each li As ListItem In chkItems.Items
                If li.Selected Then
                    iSlno = iSlno + 1
                    RptRows = DtResult.NewRow
                    RptRows("Desc") = li.Text
                    RptRows("Slno") = iSlno
                    RptRows("Period") = "0"
                    RptRows("PeriodType") = "0"
                    RptRows("ItemSlno") = li.Value
                    If (li.Value = strPastHistory) Then
                        RptRows("RepKey") = "PASTHISTORY"
                    Else
                        RptRows("RepKey") = ""
                    End If
                    RptRows("EDC_CONTROLTYPE") = li.Attributes("data-controlType")
                    RptRows("EDC_CONTROLDATA") = li.Attributes("data-controlFormat")
                    RptRows("EDN_ORDER") = Val(li.Attributes("data-sortorder"))
                    DtResult.Rows.Add(RptRows)
                End If
            Next
            DtResult.AcceptChanges()
        Else
            For RptIndex = 0 To rptComplaintExam.Items.Count - 1
                Dim item As RepeaterItem
                item = rptComplaintExam.Items(RptIndex)
                hidItemSlno = item.FindControl("txtItemSlno")
                ' ItemChecked becomes True whenever the row's serial is found in the checklist,
                ' ticked or not. Only rows whose serial is absent from the list fall through to
                ' the keep-as-is block at 640.
                ItemChecked = False
                For Each li As ListItem In chkItems.Items
                    If li.Value = hidItemSlno.Value Then
                        If li.Selected Then
                            iSlno = iSlno + 1
                            RptRows = DtResult.NewRow
                            RptRows("Slno") = iSlno
                            RptRows("Desc") = HttpUtility.HtmlDecode(CType(item.FindControl("lblItem"), Label).Text)
                            RptRows("ItemSlno") = CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value
                            RptRows("Period") = CType(item.FindControl("txtPeriod"), HtmlInputText).Value
                            ' PeriodType is stored as the dropdown's SelectedIndex, not its value.
                            ' rptComplaintExam_ItemDataBound restores it by index, so the
                            ' positions of the options carry the meaning.
                            RptRows("PeriodType") = CType(item.FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                            RptRows("Details") = CType(item.FindControl("txtDetails"), HtmlTextArea).Value
                            RptRows("RepKey") = CType(item.FindControl("txtRepKey"), HtmlInputHidden).Value
                            RptRows("EDC_CONTROLTYPE") = CType(item.FindControl("hdnCntrlType"), HtmlInputHidden).Value
                            RptRows("EDC_CONTROLDATA") = CType(item.FindControl("hdnCntrlFormat"), HtmlInputHidden).Value
                            RptRows("EDN_ORDER") = Val(CType(item.FindControl("hdnSortorder"), HtmlInputHidden).Value)
                            DtResult.Rows.Add(RptRows)
                            ItemChecked = True
                            Exit For
                        Else
                            ItemChecked = True
                        End If
                    End If
                Next
                If ItemChecked = False Then
                    iSlno = iSlno + 1
                    RptRows = DtResult.NewRow
                    RptRows("Slno") = iSlno
                    RptRows("Desc") = HttpUtility.HtmlDecode(CType(item.FindControl("lblItem"), Label).Text)
                    RptRows("ItemSlno") = CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value
                    RptRows("Period") = CType(item.FindControl("txtPeriod"), HtmlInputText).Value
                    RptRows("PeriodType") = CType(item.FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                    RptRows("Details") = CType(item.FindControl("txtDetails"), HtmlTextArea).Value
                    RptRows("RepKey") = CType(item.FindControl("txtRepKey"), HtmlInputHidden).Value
                    RptRows("EDC_CONTROLTYPE") = CType(item.FindControl("hdnCntrlType"), HtmlInputHidden).Value
                    RptRows("EDC_CONTROLDATA") = CType(item.FindControl("hdnCntrlFormat"), HtmlInputHidden).Value
                    RptRows("EDN_ORDER") = Val(CType(item.FindControl("hdnSortorder"), HtmlInputHidden).Value)
                    DtResult.Rows.Add(RptRows)
                End If
            Next
            DtResult.AcceptChanges()
            ' Second pass: any ticked entry not already among the rows is appended. ItemSlno is
            ' compared as text with the entry's value, so the stored serial must match the
            ' checklist value exactly.
            For Each li As ListItem In chkItems.Items
                For RptIndex = 0 To DtResult.Rows.Count - 1
                    ItemChecked = False
                    If li.Selected = True Then
                        If DtResult.Rows(RptIndex).Item("ItemSlno") = li.Value Then
                            ItemChecked = True
                            Exit For
                        End If
                    End If
                Next
                If li.Selected = True Then
                    If ItemChecked = False Then
                        iSlno = iSlno + 1
                        RptRows = DtResult.NewRow
                        RptRows("Desc") = li.Text
                        RptRows("Slno") = iSlno
                        RptRows("ItemSlno") = li.Value
                        RptRows("Period") = "0"
                        If (li.Value = strPastHistory) Then
                            RptRows("RepKey") = "PASTHISTORY"
                        Else
                            RptRows("RepKey") = ""
                        End If
                        RptRows("EDC_CONTROLTYPE") = li.Attributes("data-controlType")
                        RptRows("EDC_CONTROLDATA") = li.Attributes("data-controlFormat")
                        RptRows("EDN_ORDER") = Val(li.Attributes("data-sortorder"))
                        DtResult.Rows.Add(RptRows)
                    End If
                End If
            Next
            DtResult.AcceptChanges()
        End If
        Try
            If Request("Order") = "Y" Then
                rptComplaintExam.DataSource = DtResult.Select("", "EDN_ORDER")
            Else
                rptComplaintExam.DataSource = DtResult
            End If
            rptComplaintExam.DataBind()
            ' With AddSave=Y, every rebuild is saved at once, before the titles and focus are set.
            If Request("AddSave") = "Y" Then
                Save()
            End If
            SetScreenInfo()
            If rptComplaintExam.Items.Count > 0 Then
                ' Types 2, 5, 6, 8 and 10 hide the duration column in
                ' rptComplaintExam_ItemDataBound, so focus goes to the last row's details there.
                ' Every other Type focuses the last row's period box.
                Select Case Val(Request("Type"))
                    Case 2, 5, 6, 8, 10
                        rptComplaintExam.Items(rptComplaintExam.Items.Count - 1).FindControl("txtDetails").Focus()
                    Case Else
                        rptComplaintExam.Items(rptComplaintExam.Items.Count - 1).FindControl("txtPeriod").Focus()
                End Select
            End If
            RunScript(" $('#divDictIndicator').hide();", True)
            Return True
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Load Complaints.');")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Handles the AddRow and DeleteRow commands. Each command rebuilds a table from the values
    ''' posted in the current repeater items, changes it, and rebinds, because the bound table
    ''' itself is not kept between requests. ViewState("Added") is cleared first and set to "Y" only
    ''' after a successful add, which btSave_Click checks after calling this handler directly.
    ''' </summary>
    Protected Sub rptComplaintExam_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles rptComplaintExam.ItemCommand
        Try
            Dim rptInput As Repeater
            Dim RptDt As New DataTable
            Dim RptDtRow As DataRow
            Dim iIndex, icount As Integer
            icount = 0
            Dim txtItemSlno As HtmlInputHidden
            ViewState("Added") = ""
            Select Case e.CommandName
                Case "AddRow"
                    rptInput = rptComplaintExam
                    RptDt.Columns.Add("Slno")
                    RptDt.Columns.Add("Desc")
                    RptDt.Columns.Add("ItemSlno")
                    RptDt.Columns.Add("Period")
                    RptDt.Columns.Add("PeriodType")
                    RptDt.Columns.Add("Details")
                    RptDt.Columns.Add("RepKey")
                    RptDt.Columns.Add("EDC_CONTROLTYPE")
                    RptDt.Columns.Add("EDC_CONTROLDATA")
                    ' Here EDN_ORDER is an untyped text column. This table is bound without
                    ' sorting, so its type has no effect on the order in which the rows display.
                    RptDt.Columns.Add("EDN_ORDER")
                    For iIndex = 0 To rptComplaintExam.Items.Count - 1
                        RptDtRow = RptDt.NewRow
                        icount = icount + 1
                        ' "SlNo" still reaches the "Slno" column, because DataColumnCollection
                        ' falls back to a case-insensitive name match when there is no exact one.
                        RptDtRow("SlNo") = icount
                        RptDtRow("Desc") = HttpUtility.HtmlDecode(CType(rptInput.Items(iIndex).FindControl("lblItem"), Label).Text)
                        ' Rows with a blank serial get DBNull, so the duplicate Select at 764
                        ' never counts them as matching an empty footer serial.
                        If CType(rptInput.Items(iIndex).FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim.Length > 0 Then
                            RptDtRow("ItemSlno") = CType(rptInput.Items(iIndex).FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim
                        Else
                            RptDtRow("ItemSlno") = DBNull.Value
                        End If
                        RptDtRow("Period") = CType(rptInput.Items(iIndex).FindControl("txtPeriod"), HtmlInputText).Value
                        RptDtRow("PeriodType") = CType(rptInput.Items(iIndex).FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                        RptDtRow("Details") = CType(rptInput.Items(iIndex).FindControl("txtDetails"), HtmlTextArea).Value
                        RptDtRow("EDC_CONTROLTYPE") = CType(rptInput.Items(iIndex).FindControl("hdnCntrlType"), HtmlInputHidden).Value
                        RptDtRow("EDC_CONTROLDATA") = CType(rptInput.Items(iIndex).FindControl("hdnCntrlFormat"), HtmlInputHidden).Value
                        RptDtRow("EDN_ORDER") = Val(CType(rptInput.Items(iIndex).FindControl("hdnSortorder"), HtmlInputHidden).Value)
                        RptDt.Rows.Add(RptDtRow)
                    Next
                    ' The footer item is the repeater's last child control, and its first child
                    ' holds the footer inputs.
                    Dim rptFooterRow As Control = rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1).Controls(0)
                    If CType(rptFooterRow.FindControl("txtFootDesc"), HtmlInputText).Value <> "" Then
                        txtItemSlno = CType(rptFooterRow.FindControl("txtFootItemSerial"), HtmlInputHidden)
                    Else
                        ' A blank footer description stops the add with a warning worded by
                        ' hdnMessage. The indicator-hiding script at 854 is skipped on this path.
                        RunScript("ShowError('Warning','Enter " & hdnMessage.Value & " '); $('#rptComplaintExam_txtFootDesc').focus();")
                        Exit Sub
                    End If
                    ' A row is added when the footer serial is 0, or when no existing row has that
                    ' serial. So any number of serial-0 free-text rows can be added, while a
                    ' second row with serial 15 gets "Item already added". A non-numeric serial
                    ' makes CDbl throw, which ends in the Catch's error message.
                    If (txtItemSlno.Value.Trim.Length > 0 AndAlso CDbl(txtItemSlno.Value) = 0) OrElse RptDt.Select("ItemSlno='" & txtItemSlno.Value & "'").Count = 0 Then
                        RptDtRow = RptDt.NewRow
                        icount = icount + 1
                        RptDtRow("SlNo") = icount
                        RptDtRow("Desc") = CType(rptFooterRow.FindControl("txtFootDesc"), HtmlInputText).Value
                        RptDtRow("ItemSlno") = txtItemSlno.Value
                        RptDtRow("Period") = CType(rptFooterRow.FindControl("txtFootPeriod"), HtmlInputText).Value
                        RptDtRow("PeriodType") = CType(rptFooterRow.FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                        RptDtRow("Details") = CType(rptFooterRow.FindControl("txtFootItemDesc"), HtmlTextArea).Value
                        RptDtRow("EDC_CONTROLTYPE") = CType(rptFooterRow.FindControl("hdnFooterCntrlType"), HtmlInputHidden).Value
                        RptDtRow("EDC_CONTROLDATA") = CType(rptFooterRow.FindControl("hdnFooterCntrlFormat"), HtmlInputHidden).Value
                        RptDt.Rows.Add(RptDtRow)
                        ' Ticks the checklist entry for the added serial, so that a later
                        ' LoadRepeater keeps this row instead of dropping it as unticked.
                        For Each li As System.Web.UI.WebControls.ListItem In chkItems.Items
                            If li.Selected = False Then
                                If li.Value = txtItemSlno.Value Then
                                    li.Selected = True
                                End If
                            End If
                        Next
                    ElseIf txtItemSlno.Value.Trim.Length > 0 AndAlso CDbl(txtItemSlno.Value) <> 0 Then
                        RunScript("ShowError('Warning','Item already added');")
                        CType(rptFooterRow.FindControl("txtFootDesc"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                    ' Moves the client-side serial on by 5, the same step used to seed it at 155.
                    ' DrawPicker is re-run because the rebind replaces the row markup.
                    RunScript("$('#hdnCompSerial').val(parseFloat($('#hdnCompSerial').val()) + 5);", True)
                    RunScript("DrawPicker();", True)
                    rptFooterRow = Nothing
                    ViewState("Added") = "Y"
                    RptDt.AcceptChanges()
                    rptComplaintExam.DataSource = RptDt
                    rptComplaintExam.DataBind()

                    SetScreenInfo()
                    rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1).Controls(0).FindControl("txtFootDesc").Focus()
                    If Request("AddSave") = "Y" Then
                        ' Saving goes through btSave_Click. By this point the footer has been
                        ' rebound empty, so btSave_Click calls Save directly.
                        btSave_Click(source, e)
                    End If
                Case "DeleteRow"
                    Dim strUncheckItem As String = ""
                    rptInput = rptComplaintExam
                    RptDt.Columns.Add("SlNo")
                    RptDt.Columns.Add("Desc")
                    RptDt.Columns.Add("ItemSlno")
                    RptDt.Columns.Add("Period")
                    RptDt.Columns.Add("PeriodType")
                    RptDt.Columns.Add("Details")
                    RptDt.Columns.Add("RepKey")
                    RptDt.Columns.Add("EDC_CONTROLTYPE")
                    RptDt.Columns.Add("EDC_CONTROLDATA")
                    RptDt.Columns.Add("EDN_ORDER")
                    Dim li As System.Web.UI.WebControls.ListItem
                    For iIndex = 0 To rptComplaintExam.Items.Count - 1
                        ' CommandArgument is compared with each row's hdnRowSlno. The one matching
                        ' row is skipped, and its item serial is remembered so that its checklist
                        ' entry can be unticked.
                        If e.CommandArgument <> CType(rptInput.Items(iIndex).FindControl("hdnRowSlno"), HtmlInputHidden).Value Then
                            RptDtRow = RptDt.NewRow
                            icount = icount + 1
                            RptDtRow("SlNo") = icount
                            RptDtRow("Desc") = HttpUtility.HtmlDecode(CType(rptInput.Items(iIndex).FindControl("lblItem"), Label).Text)
                            If CType(rptInput.Items(iIndex).FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim.Length > 0 Then
                                RptDtRow("ItemSlno") = CType(rptInput.Items(iIndex).FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim
                            Else
                                RptDtRow("ItemSlno") = DBNull.Value
                            End If
                            RptDtRow("Period") = CType(rptInput.Items(iIndex).FindControl("txtPeriod"), HtmlInputText).Value
                            RptDtRow("PeriodType") = CType(rptInput.Items(iIndex).FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                            RptDtRow("Details") = CType(rptInput.Items(iIndex).FindControl("txtDetails"), HtmlTextArea).Value
                            RptDtRow("EDC_CONTROLTYPE") = CType(rptInput.Items(iIndex).FindControl("hdnCntrlType"), HtmlInputHidden).Value
                            RptDtRow("EDC_CONTROLDATA") = CType(rptInput.Items(iIndex).FindControl("hdnCntrlFormat"), HtmlInputHidden).Value
                            RptDtRow("EDN_ORDER") = Val(CType(rptInput.Items(iIndex).FindControl("hdnSortorder"), HtmlInputHidden).Value)
                            RptDt.Rows.Add(RptDtRow)
                        Else
                            strUncheckItem = CType(rptInput.Items(iIndex).FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim
                        End If
                    Next
                    RptDt.AcceptChanges()
                    rptComplaintExam.DataSource = RptDt
                    rptComplaintExam.DataBind()
                    ' With AddSave=Y, the save runs on the rebound rows before the checklist is
                    ' unticked. Save reads only the repeater, so this order does not change what
                    ' is saved.
                    If Request("AddSave") = "Y" Then
                        btSave_Click(source, e)
                    End If
                    SetScreenInfo()
                    For Each li In chkItems.Items
                        If li.Selected Then
                            If li.Value = strUncheckItem Then
                                li.Selected = False
                            End If
                        End If
                    Next
                    rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1).Controls(0).FindControl("txtFootDesc").Focus()

            End Select
            ' Runs after either command has completed. The early Exit Sub paths for a blank or
            ' duplicate add never reach it.
            RunScript(" $('#divDictIndicator,#divTemplateIndicator').hide();")
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Add/Remove Complaint.');")
        End Try
    End Sub
    ''' <summary>
    ''' Runs for the header, footer and every data item. It first restores the period dropdown from
    ''' the hidden txtPeriodType where the template has one, then applies the rules for the Type.
    ''' Types 2, 5, 6, 8 and 10 always hide the duration column. Other Types hide it only when
    ''' HideDuration=Y or the menu flag is set. Rows whose control type is DATETEXTBOX get a
    ''' DateField class and a data-dateFormat attribute for client script.
    ''' </summary>
    Protected Sub rptComplaintExam_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptComplaintExam.ItemDataBound
        Dim cmb As HtmlSelect = CType(e.Item.FindControl("cmbPeriodType"), HtmlSelect)
        Dim txtPeriodType As HtmlInputHidden = CType(e.Item.FindControl("txtPeriodType"), HtmlInputHidden)
        If Not IsNothing(txtPeriodType) Then
            If txtPeriodType.Value = "" Then
                cmb.SelectedIndex = 0
            Else
                ' An empty hidden value selects the first option. Otherwise the stored index from
                ' LoadRepeater or ItemCommand is converted to an integer and selected.
                cmb.SelectedIndex = txtPeriodType.Value
            End If
        End If
        Select Case Val(Request("Type"))
            Case 2, 5, 6, 8
                If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Or e.Item.ItemType = ListItemType.Header Or e.Item.ItemType = ListItemType.Footer Then
                    Dim col As HtmlContainerControl = CType(e.Item.FindControl("colDuration"), HtmlContainerControl)
                    col.Visible = False
                End If
                If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                    Dim hdnCntrlType As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlType"), HtmlInputHidden)
                    Dim hdnCntrlFormat As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlFormat"), HtmlInputHidden)
                    If hdnCntrlType.Value = "DATETEXTBOX" Then
                        Dim txtDetails As HtmlTextArea = CType(e.Item.FindControl("txtDetails"), HtmlTextArea)
                        txtDetails.Attributes.Add("class", txtDetails.Attributes("class") & " DateField")
                        txtDetails.Attributes.Add("data-dateFormat", "" & hdnCntrlFormat.Value.Trim & "")
                    End If
                ElseIf e.Item.ItemType = ListItemType.Footer Then
                End If
            Case 10
                If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Or e.Item.ItemType = ListItemType.Header Or e.Item.ItemType = ListItemType.Footer Then
                    Dim col As HtmlContainerControl = CType(e.Item.FindControl("colDuration"), HtmlContainerControl)
                    col.Visible = False
                End If
                If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                    Dim objPatientHistoryBll As PatientHistoryBLL
                    Dim DtPastHistory As DataTable
                    Dim strPatientNo, strVisitNo, strDoCode, strRemarks As String
                    ' Type 10 pre-fills empty details only on the past-history row. It joins every
                    ' PASTHISTORY value with no separator, so the rows "HTN" and "DM" become
                    ' "HTNDM". Details already carried over or entered are never overwritten.
                    If CType(e.Item.FindControl("txtDetails"), HtmlTextArea).InnerText = "" Then
                        If CType(e.Item.FindControl("txtRepKey"), HtmlInputHidden).Value = "PASTHISTORY" Then
                            objPatientHistoryBll = New PatientHistoryBLL
                            strPatientNo = Request("pt_no")
                            strVisitNo = Request("VisitNo")
                            strDoCode = Request("DoCode")
                            DtPastHistory = objPatientHistoryBll.LoadPastHistoryCD(strPatientNo.Trim, strDoCode.Trim, strVisitNo.Trim, "")
                            strRemarks = ""
                            ' Rows.Count again acts as a Boolean, so the textarea is left
                            ' untouched when no past history comes back.
                            If DtPastHistory.Rows.Count Then
                                Dim row As DataRow
                                For Each row In DtPastHistory.Rows
                                    strRemarks = strRemarks & "" & row("PASTHISTORY") & ""
                                Next
                                Dim txtDetails As HtmlTextArea = CType(e.Item.FindControl("txtDetails"), HtmlTextArea)
                                txtDetails.InnerText = strRemarks
                            End If
                        End If
                    End If

                    ' Type 10 rows cannot be removed from the page, because their delete image is
                    ' not rendered.
                    e.Item.FindControl("imgDelete").Visible = False
                    Dim hdnCntrlType As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlType"), HtmlInputHidden)
                    Dim hdnCntrlFormat As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlFormat"), HtmlInputHidden)
                    If hdnCntrlType.Value = "DATETEXTBOX" Then
                        Dim txtDetails As HtmlTextArea = CType(e.Item.FindControl("txtDetails"), HtmlTextArea)
                        txtDetails.Attributes.Add("class", txtDetails.Attributes("class") & " DateField")
                        txtDetails.Attributes.Add("data-dateFormat", "" & hdnCntrlFormat.Value.Trim & "")
                    End If
                End If
            Case Else
                ' Or evaluates both sides, so the hidden flag is read even when HideDuration=Y
                ' already decides the test.
                If (Request("HideDuration") = "Y" Or Me.HdnHideDuration.Value = "Y") And (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Or e.Item.ItemType = ListItemType.Header Or e.Item.ItemType = ListItemType.Footer) Then
                    Dim col As HtmlContainerControl = CType(e.Item.FindControl("colDuration"), HtmlContainerControl)
                    col.Visible = False
                End If
                If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                    Dim hdnCntrlType As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlType"), HtmlInputHidden)
                    Dim hdnCntrlFormat As HtmlInputHidden = CType(e.Item.FindControl("hdnCntrlFormat"), HtmlInputHidden)
                    If hdnCntrlType.Value = "DATETEXTBOX" Then
                        Dim txtDetails As HtmlTextArea = CType(e.Item.FindControl("txtDetails"), HtmlTextArea)
                        txtDetails.Attributes.Add("class", txtDetails.Attributes("class") & " DateField")
                        txtDetails.Attributes.Add("data-dateFormat", "" & hdnCntrlFormat.Value.Trim & "")
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' In the previous-entries repeater, lblItem shows the period unit. Codes 1 to 5 become Hour,
    ''' Day, Week, Month and Year. Any other code leaves the bound text unchanged.
    ''' </summary>
    Protected Sub rptPreviousComplaints_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles rptPreviousComplaints.ItemDataBound
        Dim PeriodType As HtmlInputHidden
        Dim lblItem As Label = CType(e.Item.FindControl("lblItem"), Label)
        PeriodType = CType(e.Item.FindControl("txtPeriodType"), HtmlInputHidden)
        If Not IsNothing(PeriodType) Then
            If PeriodType.Value = "1" Then
                lblItem.Text = "Hour"
            ElseIf PeriodType.Value = "2" Then
                lblItem.Text = "Day"
            ElseIf PeriodType.Value = "3" Then
                lblItem.Text = "Week"
            ElseIf PeriodType.Value = "4" Then
                lblItem.Text = "Month"
            ElseIf PeriodType.Value = "5" Then
                lblItem.Text = "Year"
            End If
        End If
    End Sub
    ''' <summary>
    ''' If a footer item was chosen but not yet added, Save first runs AddRow by building the event
    ''' arguments from the footer's imgAdd button and calling the command handler directly. It then
    ''' saves only when that add succeeded and AddSave is not "Y", since the AddSave path has
    ''' already saved inside the handler. A blank or duplicate footer entry therefore blocks the
    ''' save. With no footer serial, it saves straight away.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim tempcontrol As Control = rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1).Controls(0)
        If CType(tempcontrol.FindControl("txtFootItemSerial"), HtmlInputHidden).Value <> "" Then
            Dim btnAdd As ImageButton
            Dim myArgs As CommandEventArgs
            Dim myRepeaterEventArgs As RepeaterCommandEventArgs
            btnAdd = tempcontrol.FindControl("imgAdd")
            myArgs = New CommandEventArgs(btnAdd.CommandName, btnAdd.CommandArgument)
            myRepeaterEventArgs = New RepeaterCommandEventArgs(rptComplaintExam.Controls(rptComplaintExam.Controls.Count - 1), btnAdd, myArgs)
            rptComplaintExam_ItemCommand(btnAdd, myRepeaterEventArgs)
            ' "Added" is read within the same request that set it at 791, and is then cleared.
            If ViewState("Added") = "Y" Then
                ViewState("Added") = ""
                If Request("AddSave") <> "Y" Then
                    Save()
                End If
            End If
        Else
            Save()
        End If
        tempcontrol = Nothing
        ' Re-enables the save button on the client, including when the footer add was refused and
        ' Save never ran.
        RunScript("$('#btSave').removeAttr('disabled');")
    End Sub

    ''' <summary>
    ''' Closing the favourites dialog rebinds the checklist. Ticks for items already in the repeater
    ''' are restored by LoadItems' own loop at 422.
    ''' </summary>
    Protected Sub btnFavClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFavClose.ServerClick
        LoadItems()
    End Sub
    ''' <summary>
    ''' Builds one EMRItemDto for each repeater row, checking mandatory details and, for some Types,
    ''' the period type. The first failing row stops the save with a warning, before anything is
    ''' written. It then saves the list against the consultation, updates the result-ready and
    ''' reconsult statuses, and runs the refresh scripts on the client. Finally always re-enables
    ''' the save button.
    ''' </summary>
    Private Function Save() As Boolean
        Try
            Dim Complaints As New List(Of EMRItemDto)
            Dim oEMRItemBll As New EMRItemBLL
            Dim DtoconsultDto As New OpConsultDto
            Dim oFunc As New GenFunction
            Dim objCaredeskBll As New OpConsultBLL
            Dim boolHiddendetails As Boolean = False
            Dim boolDetails As Boolean = False
            Dim DtResult As New DataTable
            ' The empty-screen guard is skipped when CallFrom=ER. It also passes when rows existed
            ' at load time (hidRptRowCount). In either case an empty list still reaches
            ' oEMRItemBll.Save.
            If Not Request("CallFrom") = "ER" Then
                If rptComplaintExam.Items.Count = 0 And CDbl(hidRptRowCount.Value) = 0 Then
                    RunScript("ShowError('Warning','No Data To Save.');")
                    Return False
                End If
            End If
            DtoconsultDto = objCaredeskBll.GetOpConsultation(Request("VisitNo"), Request("pt_no"), Request("DoCode"), "N")
            ' The mandatory settings for this doctor and Type are fetched once, then consulted for
            ' each row.
            DtResult = oEMRItemBll.CheckMandatory(Request("DoCode"), Request("Type"))
            Dim rptRowIndex As Integer
            Dim item As RepeaterItem
            For rptRowIndex = 0 To rptComplaintExam.Items.Count - 1
                Dim dtocomplaints As New EMRItemDto
                item = rptComplaintExam.Items(rptRowIndex)
                dtocomplaints.ItemType = Val(Request("Type"))
                dtocomplaints.SerialNo = Val(CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value.Trim)
                dtocomplaints.Period = Val(CType(item.FindControl("txtPeriod"), HtmlInputText).Value)
                ' The period type is recorded only when a positive period was entered. Otherwise
                ' it keeps the DTO's default.
                If dtocomplaints.Period > 0 Then
                    dtocomplaints.PeriodType = CType(item.FindControl("cmbPeriodType"), HtmlSelect).SelectedIndex
                End If
                dtocomplaints.Description = HttpUtility.HtmlDecode(CType(item.FindControl("lblItem"), Label).Text)
                dtocomplaints.Remarks = CType(item.FindControl("txtDetails"), HtmlTextArea).Value
                ' With NonMandatory=Y, no row is checked for blank details; the flag only records
                ' whether some details were entered. Otherwise, when mandatory settings exist,
                ' details are required on rows that are configured as mandatory and also carry the
                ' Mandatory class added by SetMandatory.
                If Request("NonMandatory") = "Y" Then
                    If Not CType(item.FindControl("txtDetails"), HtmlTextArea).Value = String.Empty Then

                        boolHiddendetails = True
                    End If
                ElseIf DtResult.Rows.Count > 0 Then
                    If DtResult.Select("EDC_MANDATORYCOMPLAINTS='Y'").Count > 0 Then
                        ' The serial is compared numerically through Val, so a free-text row with
                        ' serial 0 matches only a setting whose EDN_SLNO is 0.
                        If DtResult.Select("EDN_SLNO=" & Val(CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value) & " AND EDC_MANDATORYCOMPLAINTS='Y'").Count > 0 Then
                            Dim Ss As String = CType(item.FindControl("txtDetails"), HtmlTextArea).Attributes("class")
                            If Ss.Contains("Mandatory") Then
                                If CType(item.FindControl("txtDetails"), HtmlTextArea).Value = String.Empty Then
                                    RunScript("ShowError('Warning','Details cannot be blank.');")
                                    If Request("Type") = "2" Or Request("Type") = "5" Or Request("Type") = "6" Or Request("Type") = "8" Then
                                        RunScript("$('#divFooterTools').show();")
                                    End If
                                    CType(item.FindControl("txtDetails"), HtmlTextArea).Focus()
                                    ' Returning here abandons the whole save: no row is written,
                                    ' including rows that passed their checks.
                                    Return False
                                Else
                                    boolDetails = True
                                End If
                            End If
                        Else
                            If Not CType(item.FindControl("txtDetails"), HtmlTextArea).Value = String.Empty Then
                                boolDetails = True
                            End If
                        End If
                    Else
                        If Not CType(item.FindControl("txtDetails"), HtmlTextArea).Value = String.Empty Then
                            boolDetails = True
                        End If
                    End If
                Else
                    If DtResult.Rows.Count <= 0 Then
                        If Not CType(item.FindControl("txtDetails"), HtmlTextArea).Value = String.Empty Then
                            boolDetails = True
                        End If
                    End If

                End If
                ' For Types 1, 3, 4 and 7, a positive period needs a period type. For example,
                ' period 3 with the dropdown still on value 0 gives "Period type cannot be blank"
                ' and stops the save.
                If Request("Type") = "1" Or Request("Type") = "3" Or Request("Type") = "4" Or Request("Type") = "7" Then
                    If Val(CType(item.FindControl("txtPeriod"), HtmlInputText).Value) > 0 And CDbl(CType(item.FindControl("cmbPeriodType"), HtmlSelect).Value) = 0 Then
                        RunScript("ShowError('Warning','Period type cannot be blank.');")
                        CType(item.FindControl("cmbPeriodType"), HtmlSelect).Focus()
                        Return False
                    End If
                    dtocomplaints.Remarks = CType(item.FindControl("txtDetails"), HtmlTextArea).Value
                End If
                dtocomplaints.UserCode = Session("UserCode")
                ' Type 10 sends only rows with non-blank remarks. Every other Type sends every
                ' row, blank ones included.
                If Request("Type") = "10" Then
                    If dtocomplaints.Remarks.Trim.Length > 0 Then
                        Complaints.Add(dtocomplaints)
                    End If
                Else
                    Complaints.Add(dtocomplaints)
                End If
            Next
            ' This at-least-one-detail rule applies only to Type 10 when NonMandatory is present
            ' and not "Y". If NonMandatory is absent from the query string, the check is skipped.
            If (Request("Type") = "10" And Not Request("NonMandatory") = Nothing) And Request("NonMandatory") <> "Y" Then
                If Not boolDetails Then
                    RunScript("ShowError('Warning','Nothing to save. Please enter atleast one detail');")
                    If rptComplaintExam.Items.Count > 0 Then
                        CType(rptComplaintExam.Items(0).FindControl("txtDetails"), HtmlTextArea).Focus()
                    End If
                    Return False
                End If
            End If
            Dim VisitDate As Date
            ' An unparseable VisitDate throws, and the Catch below turns that into the "Failed to
            ' Save Complaint" message after logging.
            If Not oFunc.ConvertToDate(Request("VisitDate"), VisitDate, "dd/MM/yyyy") Then
                Throw New Exception("Invalid Visit Date")
            End If
            DtoconsultDto.DoctorCode = Request("DoCode")
            DtoconsultDto.VisitSlNo = Request("VisitNo")
            DtoconsultDto.PatientNo = Request("pt_no")
            DtoconsultDto.VisitDate = VisitDate
            DtoconsultDto.UserCode = Session("UserCode")
            ' The follow-up tick is saved with the consultation, so it reflects the checkbox as it
            ' was posted.
            DtoconsultDto.FollowUpVisit = IIf(chkFollowup.Checked, "Y", "N")
            oEMRItemBll.Save(Complaints, DtoconsultDto, Val(Request("Type")))

            Dim objResultsBll As New OpConsultBLL
            Dim dtReconsult As New DataTable
            ' These status updates run only after the save call returns. A failed reconsult change
            ' shows an error but does not undo the save.
            objResultsBll.UpdateRsltReadyStatus(Request("VisitNo"), Request("DoCode"))
            dtReconsult = objResultsBll.GetReconsultstatus(Request("VisitNo"), Request("DoCode"))
            If Not dtReconsult Is Nothing AndAlso dtReconsult.Rows.Count > 0 Then
                ' The first pair uses And, so both DBNull tests always run. AndAlso then skips the
                ' value comparisons when either field is DBNull.
                If (Not IsDBNull(dtReconsult.Rows(0).Item("VSC_STATUS")) And Not IsDBNull(dtReconsult.Rows(0).Item("RECONSULT"))) AndAlso (dtReconsult.Rows(0).Item("VSC_STATUS") = "C" And dtReconsult.Rows(0).Item("RECONSULT") = "Y") Then
                    If Not objResultsBll.ChangeReconsultStatus(Request("VisitNo"), Request("Docode")) Then
                        RunScript("ShowError('Error','Unable to update visit status');")
                    End If
                End If
            End If
            ' Type 6 refreshes the allergy section of the opener window. Every successful save
            ' clicks the parent's medication button. SinglePage=Y closes the window, AddSave=Y
            ' only shows success, and any other case moves on with NextPage.
            If Val(Request("Type")) = 6 Then
                RunScript("window.opener.$('#btnRefreshAllergy').trigger('click');")
            End If
            RunScript("window.parent.$('#btnMedicationData').click();")
            If Request("SinglePage") = "Y" Then
                RunScript("ShowSuccess();CloseWindow();")
            ElseIf Request("AddSave") = "Y" Then
                RunScript("ShowSuccess();")
            Else
                RunScript("ShowSuccess();NextPage();")
            End If
            ' Updating the count makes the empty-screen guard at 995 reflect what has just been
            ' saved.
            hidRptRowCount.Value = rptComplaintExam.Items.Count
            Return True
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to Save Complaint.');")
            Return False
        Finally
            RunScript("$('#btSave').removeAttr('disabled');")
        End Try
    End Function
    ''' <summary>
    ''' When the visit is not editable, it registers a ready handler that disables every input,
    ''' select and textarea on the client. The server controls themselves stay enabled. Errors from
    ''' the editability check are logged, and the controls are then left enabled.
    ''' </summary>
    Private Sub DisableControls()
        Try
            Dim OpConsult As New OpConsultBLL
            If OpConsult.IsEditable(Request("VisitNo"), Request("pt_no"), Request("DoCode")) = False Then
                RunScript("$(document).ready(function() {    $('input, select,  textarea').attr('disabled','disabled'); });")
            End If
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

#Region "  User Defined Methods "

    ''' <summary>
    ''' When addScriptTag is True, the script is wrapped in a jQuery ready handler. The registration
    ''' key joins a timestamp to the second with a random number, because ScriptManager keeps only
    ''' the first block for each type and key. Several calls in one request therefore need different
    ''' keys.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Me, Me.GetType, DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    ''' <summary>
    ''' Marks the details textarea of each bound row whose item is configured as mandatory for this
    ''' doctor, by appending the Mandatory class that Save checks. It does nothing unless at least
    ''' one setting has EDC_MANDATORYCOMPLAINTS = "Y". It makes one settings lookup per row, and
    ''' errors are logged and swallowed.
    ''' </summary>
    Protected Sub SetMandatory()
        Try
            Dim DtDyn As New DataTable
            Dim oMandBll As New EMRItemBLL
            Dim DtManda As New DataTable
            Dim lngItemSlno As Long
            Dim iItemCount, iCount As Integer
            Dim txtDesc As HtmlTextArea
            DtManda = oMandBll.CheckMandatory(Request("DoCode"), Request("Type"))
            If DtManda.Rows.Count > 0 Then
                If DtManda.Select("EDC_MANDATORYCOMPLAINTS='Y'").Count > 0 Then
                    If rptComplaintExam.Items.Count > 0 Then
                        For iItemCount = 0 To rptComplaintExam.Items.Count - 1
                            Dim item As RepeaterItem
                            item = rptComplaintExam.Items(iItemCount)
                            lngItemSlno = Val(CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value)
                            DtDyn = oMandBll.LoadPrevData(Request("DoCode"), lngItemSlno)
                            If DtDyn.Rows.Count > 0 Then
                                For iCount = 0 To DtDyn.Rows.Count - 1
                                    ' The setting's EDN_SLNO is compared with Val of the hidden
                                    ' serial, so numeric text such as "15" and "15.0" both match
                                    ' 15.
                                    If DtDyn.Rows(iCount).Item("EDN_SLNO") = Val(CType(item.FindControl("txtItemSlno"), HtmlInputHidden).Value) Then
                                        If DtDyn.Rows(iCount).Item("EDC_MANDATORYCOMPLAINTS") = "Y" Then
                                            txtDesc = CType(item.FindControl("txtDetails"), HtmlTextArea)
                                            txtDesc.Attributes.Add("class", txtDesc.Attributes("class") & " Mandatory")
                                        End If
                                    Else
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A shared page method called from the client. It returns one dictionary per template row for
    ''' the given word and doctor, with keys ItemSlno (from TMC_TYPE), Desc and Slno. Having no page
    ''' instance, it cannot touch the page's controls. With no rows, or after a logged error, it
    ''' returns whatever the list holds, which is empty unless the error struck partway through.
    ''' </summary>
    <WebMethod()> Public Shared Function GetCompaintExamTemplate(ByVal ItemWord As String, ByVal docode As String) As List(Of Dictionary(Of String, String))
        Dim lsttemp As New List(Of Dictionary(Of String, String))
        Dim dtTemp As New DataTable
        Dim objEMRTemplate As New EMRItemBLL
        Try
            dtTemp = objEMRTemplate.LoadEmrTemplate(ItemWord, "", docode)
            Dim row As DataRow
            Dim tempdict As Dictionary(Of String, String)
            If dtTemp.Rows.Count > 0 Then
                For Each row In dtTemp.Rows
                    tempdict = New Dictionary(Of String, String)
                    tempdict.Add("ItemSlno", row("TMC_TYPE").ToString)
                    tempdict.Add("Desc", row("TMC_DESC").ToString)
                    ' TMN_SLNO is converted to String implicitly. If that conversion fails, the
                    ' Catch returns the rows already collected.
                    tempdict.Add("Slno", row("TMN_SLNO"))
                    lsttemp.Add(tempdict)
                Next
            End If
            Return lsttemp
        Catch ex As Exception
            Dim File As New GenFunction
            File.AddToLogFile("Method : " & System.Reflection.MethodInfo.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            Return lsttemp
        End Try
    End Function

    ''' <summary>
    ''' Reloads the checklist under the new follow-up filter, then rebuilds the rows from the
    ''' database. Any unsaved edits in the repeater are replaced by what is stored.
    ''' </summary>
    Protected Sub btnFollowup_ServerClick(sender As Object, e As EventArgs) Handles btnFollowup.ServerClick
        LoadItems()
        LoadComplaints()
    End Sub
End Class
