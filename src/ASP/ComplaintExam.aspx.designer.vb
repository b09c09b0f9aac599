Option Explicit On

Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class emr_complaintexam_aspx
        Inherits Global.EMR_ComplaintExam
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/ComplaintExam.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/ComplaintExam.aspx"
                dependencies(1) = "~/EMR/ComplaintExam.aspx.vb"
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

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnFavClose() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnFavClose = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnFavClose"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Done"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkManFld() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkManFld = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkManFld"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblManFld() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Me.lblManFld = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("for", "chkManFld")
            ctrl.ID = "lblManFld"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Mandatory"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDoCodeFav() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDoCodeFav = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDoCodeFav"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnEdnSlNoFav() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnEdnSlNoFav = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnEdnSlNoFav"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblTitle() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Me.lblTitle = ctrl
            ctrl.ID = "lblTitle"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    Past Medical History"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnMessage() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnMessage = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMessage"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtScreenType() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.txtScreenType = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtScreenType"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtNextUrl() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.txtNextUrl = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtNextUrl"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPrevUrl() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.txtPrevUrl = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtPrevUrl"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnCompSerial() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnCompSerial = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCompSerial"
            ctrl.Value = "0"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHdnHideDuration() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.HdnHideDuration = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HdnHideDuration"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTemplate() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            Me.txtTemplate = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtTemplate"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Search template")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtTemplate"
            CType(ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 89%; text-align: left;")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblFavMessage() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            Me.lblFavMessage = ctrl
            ctrl.ID = "lblFavMessage"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "infoTip")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnTemplate() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnTemplate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnTemplate"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: normal; font-size: 12px; float: right; height: 25px; width: 110px;margin-left: 4px;")
            ctrl.Value = "Manage Template"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnMangeFav() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnMangeFav = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnMangeFav"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: normal; font-size: 12px; float: right; height: 25px; width: 110px;")
            ctrl.Value = "Manage Favourites"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPageHader() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divPageHader = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "divHeaderInfo LGBorder")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "height: 30px; width: 100%; box-sizing: border-box; padding: 5px; margin-bottom: 2px;")
            ctrl.ID = "divPageHader"
            Dim favMessage As HtmlGenericControl
            Dim templateButton, manageFavButton As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            favMessage = Me.__BuildControllblFavMessage()
            parser.AddParsedSubObject(favMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            templateButton = Me.__BuildControlbtnTemplate()
            parser.AddParsedSubObject(templateButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            manageFavButton = Me.__BuildControlbtnMangeFav()
            parser.AddParsedSubObject(manageFavButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnChanged = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnChanged"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnDocPrevLdSttg() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hdnDocPrevLdSttg = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDocPrevLdSttg"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkItems() As CheckBoxList
            Dim ctrl As New CheckBoxList()
            Me.chkItems = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "chkItems"
            ctrl.CssClass = "TableData FS11 nowrap"
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.AutoPostBack = True
            ctrl.RepeatDirection = RepeatDirection.Horizontal
            ctrl.RepeatLayout = RepeatLayout.Table
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblDescriptionTitle"
            ctrl.Text = "Medical History"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            ctrl.Width = "12%"
            ctrl.ID = "colDuration"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("Duration" & vbCrLf & "                                                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim descriptionTitle As Label
            Dim durationCell As HtmlTableCell
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 571, True))
            descriptionTitle = Me.__BuildControl__control4()
            parser.AddParsedSubObject(descriptionTitle)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </th>" & vbCrLf & "                                                "))
            durationCell = Me.__BuildControl__control5()
            parser.AddParsedSubObject(durationCell)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(571, 874, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr class=""TableData"">" & vbCrLf & "                                        <td nowrap align=""center"">")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control7
            Return ctrl
        End Function

        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            ctrl.SetStaticString(0, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control9
            Return ctrl
        End Function

        Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("span")
            ctrl.TemplateControl = Me
            ctrl.ID = "lblSlNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
            Dim serialLiteral As DataBoundLiteralControl = Me.__BuildControl__control9()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(serialLiteral)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblItem"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "font-size: 12px;")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control10
            Return ctrl
        End Function

        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As Label = CType(sender, Label)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Text = HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Desc"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 25px; text-align: center;")
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", " return numOnly(event)")
            ctrl.ID = "txtPeriod"
            ctrl.MaxLength = 5
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(IIf(Container.DataItem("Period") <> "0", Container.DataItem("Period"), ""), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "--Select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "Hour(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Day(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As ListItem
            Dim item As New ListItem()
            item.Value = "3"
            item.Text = "Week(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As ListItem
            Dim item As New ListItem()
            item.Value = "4"
            item.Text = "Month(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As ListItem
            Dim item As New ListItem()
            item.Value = "5"
            item.Text = "Year(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.ID = "cmbPeriodType"
            Dim selectItem As ListItem = Me.__BuildControl__control14()
            Dim hourItem, dayItem, weekItem, monthItem, yearItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(selectItem)
            hourItem = Me.__BuildControl__control15()
            parser.AddParsedSubObject(hourItem)
            dayItem = Me.__BuildControl__control16()
            parser.AddParsedSubObject(dayItem)
            weekItem = Me.__BuildControl__control17()
            parser.AddParsedSubObject(weekItem)
            monthItem = Me.__BuildControl__control18()
            parser.AddParsedSubObject(monthItem)
            yearItem = Me.__BuildControl__control19()
            parser.AddParsedSubObject(yearItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.TemplateControl = Me
            ctrl.ID = "colDuration"
            ctrl.NoWrap = True
            Dim periodText As HtmlInputText
            Dim periodType As HtmlSelect
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            periodText = Me.__BuildControl__control12()
            parser.AddParsedSubObject(periodText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            periodType = Me.__BuildControl__control13()
            parser.AddParsedSubObject(periodType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(1, 1)
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return ctrl
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("Details"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            ctrl.TemplateControl = Me
            ctrl.Rows = 2
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary EnableTemplate EMRTemplate")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "3000")
            ctrl.ID = "txtDetails"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            Dim detailsLiteral As DataBoundLiteralControl = Me.__BuildControl__control21()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(detailsLiteral)
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlTextArea = CType(sender, HtmlTextArea)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            CType(target, IAttributeAccessor).SetAttribute("data-templtype", Convert.ToString(If(Not IsDBNull(Container.DataItem("ItemSlno")), If(Container.DataItem("ItemSlno") <> "", "EDNSLNO_" & Container.DataItem("ItemSlno"), ""), ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtItemSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(IIf(IsDBNull(Container.DataItem("ItemSlno")), "", Container.DataItem("ItemSlno")), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtPeriodType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PeriodType"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtRepKey"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("RepKey"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCntrlType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control26
            Return ctrl
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EDC_CONTROLTYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnCntrlFormat"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control27
            Return ctrl
        End Function

        Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EDC_CONTROLDATA"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnRowSlno"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control28
            Return ctrl
        End Function

        Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnTemplateSlno"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnSortorder"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control30
            Return ctrl
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("EDN_ORDER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "imgDelete"
            ctrl.TabIndex = -1
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            ctrl.CssClass = "NewButton"
            ctrl.ImageUrl = "../Img/boxclose.png"
            ctrl.ToolTip = "Delete Row"
            ctrl.CommandName = "DeleteRow"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control31
            Return ctrl
        End Function

        Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control7()
            Dim controlType, controlFormat, rowSerial, templateSerial, sortOrder As HtmlInputHidden
            Dim deleteButton As ImageButton
            Dim serialSpan As HtmlGenericControl
            Dim itemLabel As Label
            Dim durationCell As HtmlTableCell
            Dim detailsArea As HtmlTextArea
            Dim itemSerial, periodType, serial, repKey As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            serialSpan = Me.__BuildControl__control8()
            parser.AddParsedSubObject(serialSpan)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                             " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""white-space:inherit;"">" & vbCrLf & "                                            "))
            itemLabel = Me.__BuildControl__control10()
            parser.AddParsedSubObject(itemLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        "))
            durationCell = Me.__BuildControl__control11()
            parser.AddParsedSubObject(durationCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <td nowrap>" & vbCrLf & "                                           " & vbCrLf & "                                             "))
            detailsArea = Me.__BuildControl__control20()
            parser.AddParsedSubObject(detailsArea)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                           " & vbCrLf & "                                             "))
            itemSerial = Me.__BuildControl__control22()
            parser.AddParsedSubObject(itemSerial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            periodType = Me.__BuildControl__control23()
            parser.AddParsedSubObject(periodType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            serial = Me.__BuildControl__control24()
            parser.AddParsedSubObject(serial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            repKey = Me.__BuildControl__control25()
            parser.AddParsedSubObject(repKey)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            controlType = Me.__BuildControl__control26()
            parser.AddParsedSubObject(controlType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            controlFormat = Me.__BuildControl__control27()
            parser.AddParsedSubObject(controlFormat)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            rowSerial = Me.__BuildControl__control28()
            parser.AddParsedSubObject(rowSerial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            templateSerial = Me.__BuildControl__control29()
            parser.AddParsedSubObject(templateSerial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            sortOrder = Me.__BuildControl__control30()
            parser.AddParsedSubObject(sortOrder)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td>" & vbCrLf & "                                        "))
            deleteButton = Me.__BuildControl__control31()
            parser.AddParsedSubObject(deleteButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            ctrl.Name = "txtFootDesc"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "")
            ctrl.ID = "txtFootDesc"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%;")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ctrl.MaxLength = 50
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim footDesc As HtmlInputText
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            footDesc = Me.__BuildControl__control37()
            parser.AddParsedSubObject(footDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As HtmlInputText
            Dim ctrl As New HtmlInputText()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 25px; text-align: center;")
            ctrl.ID = "txtFootPeriod"
            CType(ctrl, IAttributeAccessor).SetAttribute("onkeypress", " return numOnly(event)")
            ctrl.MaxLength = 5
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "--select--"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control42() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "Hour(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "Day(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As ListItem
            Dim item As New ListItem()
            item.Value = "3"
            item.Text = "Week(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control45() As ListItem
            Dim item As New ListItem()
            item.Value = "4"
            item.Text = "Month(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As ListItem
            Dim item As New ListItem()
            item.Value = "5"
            item.Text = "Year(s)"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlSelect
            Dim ctrl As New HtmlSelect()
            ctrl.ID = "cmbPeriodType"
            Dim selectItem As ListItem = Me.__BuildControl__control41()
            Dim hourItem, dayItem, weekItem, monthItem, yearItem As ListItem
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(selectItem)
            hourItem = Me.__BuildControl__control42()
            parser.AddParsedSubObject(hourItem)
            dayItem = Me.__BuildControl__control43()
            parser.AddParsedSubObject(dayItem)
            weekItem = Me.__BuildControl__control44()
            parser.AddParsedSubObject(weekItem)
            monthItem = Me.__BuildControl__control45()
            parser.AddParsedSubObject(monthItem)
            yearItem = Me.__BuildControl__control46()
            parser.AddParsedSubObject(yearItem)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control38() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            ctrl.ID = "colDuration"
            ctrl.NoWrap = True
            Dim footPeriod As HtmlInputText
            Dim periodType As HtmlSelect
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            footPeriod = Me.__BuildControl__control39()
            parser.AddParsedSubObject(footPeriod)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            periodType = Me.__BuildControl__control40()
            parser.AddParsedSubObject(periodType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As HtmlTextArea
            Dim ctrl As New HtmlTextArea()
            ctrl.Rows = 2
            CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(ctrl, IAttributeAccessor).SetAttribute("spellcheck", "true")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Dictionary")
            ctrl.ID = "txtFootItemDesc"
            CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "998")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 96%")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control49() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtFootItemSerial"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidFootDesc"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterCntrlType"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control52() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnFooterCntrlFormat"
            ctrl.Value = ""
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim footItemDesc As HtmlTextArea
            Dim footItemSerial, footDesc, footerControlType, footerControlFormat As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            footItemDesc = Me.__BuildControl__control48()
            parser.AddParsedSubObject(footItemDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            footItemSerial = Me.__BuildControl__control49()
            parser.AddParsedSubObject(footItemSerial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            footDesc = Me.__BuildControl__control50()
            parser.AddParsedSubObject(footDesc)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                         "))
            footerControlType = Me.__BuildControl__control51()
            parser.AddParsedSubObject(footerControlType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            footerControlFormat = Me.__BuildControl__control52()
            parser.AddParsedSubObject(footerControlFormat)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As ImageButton
            Dim ctrl As New ImageButton()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ImageUrl = "../Img/OK.png"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-right: 3px;")
            ctrl.CommandName = "AddRow"
            ctrl.CssClass = "NewButton"
            ctrl.ID = "imgAdd"
            ctrl.ToolTip = "Add Item"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As HtmlTableCell
            Dim ctrl As New HtmlTableCell("td")
            Dim addButton As ImageButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            addButton = Me.__BuildControl__control54()
            parser.AddParsedSubObject(addButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As HtmlTableCellCollection)
            Dim firstCell As HtmlTableCell = Me.__BuildControl__control35()
            __ctrl.Add(firstCell)
            Dim descCell As HtmlTableCell = Me.__BuildControl__control36()
            __ctrl.Add(descCell)
            Dim durationCell As HtmlTableCell = Me.__BuildControl__control38()
            __ctrl.Add(durationCell)
            Dim detailsCell As HtmlTableCell = Me.__BuildControl__control47()
            __ctrl.Add(detailsCell)
            Dim addCell As HtmlTableCell = Me.__BuildControl__control53()
            __ctrl.Add(addCell)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As HtmlTableRow
            Dim ctrl As New HtmlTableRow()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "TableData")
            ctrl.ID = "trFooter"
            Me.__BuildControl__control34(ctrl.Cells)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim footerRow As HtmlTableRow
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            footerRow = Me.__BuildControl__control33()
            parser.AddParsedSubObject(footerRow)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptComplaintExam() As Repeater
            Dim ctrl As New Repeater()
            Me.rptComplaintExam = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control32))
            ctrl.ID = "rptComplaintExam"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnObstetrics() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnObstetrics = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton DynFormOpen")
            ctrl.Value = "OBSTETRICS"
            ctrl.ID = "btnObstetrics"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px; margin-right: 140px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnGynaecology() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnGynaecology = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton DynFormOpen")
            ctrl.Value = "GYNECOLOGY"
            ctrl.ID = "btnGynaecology"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 5px;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPaediatric() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divPaediatric = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divPaediatric"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "text-align: center; margin-bottom: 5px")
            ctrl.Visible = False
            Dim obstetricsButton, gynaecologyButton As HtmlInputButton
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            obstetricsButton = Me.__BuildControlbtnObstetrics()
            parser.AddParsedSubObject(obstetricsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            gynaecologyButton = Me.__BuildControlbtnGynaecology()
            parser.AddParsedSubObject(gynaecologyButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1445, 634, True))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("label")
            ctrl.TemplateControl = Me
            ctrl.ID = "lblTempUnit"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl("F"))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As Control)
            Dim tempUnit As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2079, 592, True))
            tempUnit = Me.__BuildControl__control56()
            parser.AddParsedSubObject(tempUnit)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2671, 1689, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control58() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td style=""width: 20%; text-align: center;"" class=""Time"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control58
            Return ctrl
        End Function

        Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control59
            Return ctrl
        End Function

        Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control60() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(10, 9)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: center;"" class=""Temp"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: center;"" class=""Pulse"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: center;"" class=""Resp"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: center;"" class=""BP"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: center;"" class=""Weight"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%; text-align: center;"" class=""Height"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: center;"" class=""BMI"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: center;"" class=""BSA"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: left;white-space:initial;"" class=""Free"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(9, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control60
            Return ctrl
        End Function

        Public Sub __DataBind__control60(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("Temperature") = 0, "", Val(Container.DataItem("Temperature"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("Pulse") = 0, "", Val(Container.DataItem("Pulse"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("Respiration") = 0, "", Val(Container.DataItem("Respiration"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("SBP") = 0, "", Val(Container.DataItem("SBP")) & "-" & IIf(Container.DataItem("DBP") = 0, "", Container.DataItem("DBP"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(Container.DataItem("Weight") = 0, "", Val(Container.DataItem("Weight"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(IIf(Container.DataItem("Height") = 0, "", Val(Container.DataItem("Height"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(IIf(Container.DataItem("BMI") = 0, "", Val(Container.DataItem("BMI"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(IIf(Container.DataItem("BSA") = 0, "", Val(Container.DataItem("BSA"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(8, Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control57(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control58()
            Dim dateHidden As HtmlInputHidden
            Dim rowValues As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            dateHidden = Me.__BuildControl__control59()
            parser.AddParsedSubObject(dateHidden)
            rowValues = Me.__BuildControl__control60()
            parser.AddParsedSubObject(rowValues)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control61(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptVitals1() As Repeater
            Dim ctrl As New Repeater()
            Me.rptVitals1 = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control55))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control57))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control61))
            ctrl.ID = "rptVitals1"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control62(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4360, 1919, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control64() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td style=""text-align: center;"" class=""Time"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control64
            Return ctrl
        End Function

        Public Sub __DataBind__control64(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control65() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control65
            Return ctrl
        End Function

        Public Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control66() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(9, 8)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"" >" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"" >" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(5, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(6, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(7, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 10%; text-align: left;white-space:initial;"" class=""Free"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(8, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control66
            Return ctrl
        End Function

        Public Sub __DataBind__control66(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("HR") = 0, "", Val(Container.DataItem("HR"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("HEADC") = 0, "", Val(Container.DataItem("HEADC"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("BirthWeight") = 0, "", Val(Container.DataItem("BirthWeight"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("WaistC") = 0, "", Val(Container.DataItem("WaistC"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(Container.DataItem("HIPC") = 0, "", Val(Container.DataItem("HIPC"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(IIf(Container.DataItem("MIDARMC") = 0, "", Val(Container.DataItem("MIDARMC"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, Convert.ToString(IIf(Container.DataItem("HEADNECKC") = 0, "", Val(Container.DataItem("HEADNECKC"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(7, Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control63(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control64()
            Dim dateHidden As HtmlInputHidden
            Dim rowValues As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            dateHidden = Me.__BuildControl__control65()
            parser.AddParsedSubObject(dateHidden)
            rowValues = Me.__BuildControl__control66()
            parser.AddParsedSubObject(rowValues)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control67(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptVitals2() As Repeater
            Dim ctrl As New Repeater()
            Me.rptVitals2 = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control62))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control63))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control67))
            ctrl.ID = "rptVitals2"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control68(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6279, 1466, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control70() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr>" & vbCrLf & "                                           <td style=""text-align: center;"" class=""Time"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control70
            Return ctrl
        End Function

        Public Sub __DataBind__control70(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("dd MMM yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control71() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDate"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control71
            Return ctrl
        End Function

        Public Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(CDate(Container.DataItem("ENT_DATE")).ToString("MMM dd yyyy hh:mm tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control72() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(7, 6)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center;"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%; text-align: left;white-space:initial;"" class=""Free"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control72
            Return ctrl
        End Function

        Public Sub __DataBind__control72(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(IIf(Container.DataItem("SPO2") = 0, "", Val(Container.DataItem("SPO2"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("CRT") = 0, "", Val(Container.DataItem("CRT"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("BGLEVEL") = 0, "", Val(Container.DataItem("BGLEVEL"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("PAINSCORE") = 0, "", Val(Container.DataItem("PAINSCORE"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(Container.DataItem("EWS") = 0, "", Val(Container.DataItem("EWS"))), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(If(IsDBNull(Container.DataItem("USERNAME")), "", "By " & StrConv(Container.DataItem("USERNAME"), VbStrConv.ProperCase)), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control69(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control70()
            Dim dateHidden As HtmlInputHidden
            Dim rowValues As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            dateHidden = Me.__BuildControl__control71()
            parser.AddParsedSubObject(dateHidden)
            rowValues = Me.__BuildControl__control72()
            parser.AddParsedSubObject(rowValues)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control73(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptVitals3() As Repeater
            Dim ctrl As New Repeater()
            Me.rptVitals3 = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control68))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control69))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control73))
            ctrl.ID = "rptVitals3"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivVitals() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divVitals = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divVitals"
            Dim vitals1, vitals2, vitals3 As Repeater
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7745, 467, True))
            vitals1 = Me.__BuildControlrptVitals1()
            parser.AddParsedSubObject(vitals1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                "))
            vitals2 = Me.__BuildControlrptVitals2()
            parser.AddParsedSubObject(vitals2)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                          " & vbCrLf & "                            "))
            vitals3 = Me.__BuildControlrptVitals3()
            parser.AddParsedSubObject(vitals3)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                  </div>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control75() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblDescriptionTitle"
            ctrl.Text = "Medical History"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control74(ByVal __ctrl As Control)
            Dim descriptionTitle As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8212, 506, True))
            descriptionTitle = Me.__BuildControl__control75()
            parser.AddParsedSubObject(descriptionTitle)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8718, 673, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control77() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(5, 4)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        <tr>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                                " & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""white-space:initial;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: left;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(3, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td  class=""ClsType10"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(4, vbCrLf & "                                                ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control77
            Return ctrl
        End Function

        Public Sub __DataBind__control77(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("DESCRIPTION"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(2, Convert.ToString(Container.DataItem("EditDate"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("PERIOD") <> "0", Container.DataItem("PERIOD"), ""), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control78() As Label
            Dim ctrl As New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblItem"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control79() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "txtPeriodType"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control79
            Return ctrl
        End Function

        Public Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("PeriodType"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control80() As DataBoundLiteralControl
            Dim ctrl As New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""white-space: initial;"">" & vbCrLf & "                                                ")
            ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control80
            Return ctrl
        End Function

        Public Sub __DataBind__control80(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("REMARKS"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control76(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control77()
            Dim itemLabel As Label
            Dim periodType As HtmlInputHidden
            Dim rowEnd As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            itemLabel = Me.__BuildControl__control78()
            parser.AddParsedSubObject(itemLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            periodType = Me.__BuildControl__control79()
            parser.AddParsedSubObject(periodType)
            rowEnd = Me.__BuildControl__control80()
            parser.AddParsedSubObject(rowEnd)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control81(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody> </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptPreviousComplaints() As Repeater
            Dim ctrl As New Repeater()
            Me.rptPreviousComplaints = ctrl
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control74))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control76))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control81))
            ctrl.ID = "rptPreviousComplaints"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPrevious_Entries() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.divPrevious_Entries = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divPrevious_Entries"
            ctrl.Visible = False
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box;")
            Dim previousComplaints As Repeater
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9391, 592, True))
            previousComplaints = Me.__BuildControlrptPreviousComplaints()
            parser.AddParsedSubObject(previousComplaints)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                        "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim templateText As HtmlInputText
            Dim pageHeader As HtmlGenericControl
            Dim changed, prevLoadSetting As HtmlInputHidden
            Dim items As CheckBoxList
            Dim complaintExam As Repeater
            Dim paediatric, vitals, previousEntries As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""TemplateDiv"" class=""LGBorder LGShadow Popup"" style=""display: none;"">" & vbCrLf & "                            <img src=""../Img/whiteclose.png"" id=""imgTemplateClose"" title=""Close"" alt="""">" & vbCrLf & "                            "))
            templateText = Me.__BuildControltxtTemplate()
            parser.AddParsedSubObject(templateText)
            parser.AddParsedSubObject(New LiteralControl("                                    " & vbCrLf & "                        </div>" & vbCrLf & "                        "))
            pageHeader = Me.__BuildControldivPageHader()
            parser.AddParsedSubObject(pageHeader)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            changed = Me.__BuildControlhdnChanged()
            parser.AddParsedSubObject(changed)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            prevLoadSetting = Me.__BuildControlhdnDocPrevLdSttg()
            parser.AddParsedSubObject(prevLoadSetting)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""divChkItems"">" & vbCrLf & "                            "))
            items = Me.__BuildControlchkItems()
            parser.AddParsedSubObject(items)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div id=""divComplaintsEnter"" class=""LGShadow LGBorder"" style=""overflow: hidden; margin-bottom: 3px;"">" & vbCrLf & "                            "))
            complaintExam = Me.__BuildControlrptComplaintExam()
            parser.AddParsedSubObject(complaintExam)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        "))
            paediatric = Me.__BuildControldivPaediatric()
            parser.AddParsedSubObject(paediatric)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            vitals = Me.__BuildControldivVitals()
            parser.AddParsedSubObject(vitals)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            previousEntries = Me.__BuildControldivPrevious_Entries()
            parser.AddParsedSubObject(previousEntries)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control83() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "chkItems"
            trigger.EventName = "SelectedIndexChanged"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control84() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnFavClose"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control85() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnFollowup"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control86() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btSave"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control82(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim itemsTrigger As AsyncPostBackTrigger = Me.__BuildControl__control83()
            __ctrl.Add(itemsTrigger)
            Dim favCloseTrigger As AsyncPostBackTrigger = Me.__BuildControl__control84()
            __ctrl.Add(favCloseTrigger)
            Dim followupTrigger As AsyncPostBackTrigger = Me.__BuildControl__control85()
            __ctrl.Add(followupTrigger)
            Dim saveTrigger As AsyncPostBackTrigger = Me.__BuildControl__control86()
            __ctrl.Add(saveTrigger)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdPanel() As UpdatePanel
            Dim ctrl As New UpdatePanel()
            Me.UpdPanel = ctrl
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            ctrl.ID = "UpdPanel"
            Me.__BuildControl__control82(ctrl.Triggers)
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidRptRowCount() As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            Me.hidRptRowCount = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidRptRowCount"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtSave() As Button
            Dim ctrl As New Button()
            Me.btSave = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btSave"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Save & Continue [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;width:150px;")
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkShowVitals() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkShowVitals = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkShowVitals"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlChkShowPrev() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.ChkShowPrev = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "ChkShowPrev"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkFollowup() As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            Me.chkFollowup = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "chkFollowup"
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnFollowup() As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            Me.btnFollowup = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnFollowup"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display:none;")
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMedicalHistory() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.MedicalHistory = ctrl
            ctrl.ID = "MedicalHistory"
            Dim favClose As HtmlInputButton
            Dim nextUrl, prevUrl, compSerial, hideDuration As HtmlInputHidden
            Dim updatePanel As UpdatePanel
            Dim rowCount As HtmlInputHidden
            Dim saveButton As Button
            Dim showVitals, showPrev, followup, manFld As HtmlInputCheckBox
            Dim followupButton As HtmlInputButton
            Dim manFldLabel As HtmlGenericControl
            Dim doCodeFav, ednSlNoFav As HtmlInputHidden
            Dim scriptManager As ScriptManager
            Dim title As HtmlGenericControl
            Dim message, screenType As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9983, 845, True))
            favClose = Me.__BuildControlbtnFavClose()
            parser.AddParsedSubObject(favClose)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(10828, 1699, True))
            manFld = Me.__BuildControlchkManFld()
            parser.AddParsedSubObject(manFld)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style='width:80%; text-align:left;'>" & vbCrLf & "                            "))
            manFldLabel = Me.__BuildControllblManFld()
            parser.AddParsedSubObject(manFldLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12527, 261, True))
            doCodeFav = Me.__BuildControlhdnDoCodeFav()
            parser.AddParsedSubObject(doCodeFav)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style='width:80%; text-align:left;'>" & vbCrLf & "                            &nbsp;" & vbCrLf & "                            "))
            ednSlNoFav = Me.__BuildControlhdnEdnSlNoFav()
            parser.AddParsedSubObject(ednSlNoFav)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12788, 711, True))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""TitleDisplay"">" & vbCrLf & "                "))
            title = Me.__BuildControllblTitle()
            parser.AddParsedSubObject(title)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            message = Me.__BuildControlhdnMessage()
            parser.AddParsedSubObject(message)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13499, 762, True))
            screenType = Me.__BuildControltxtScreenType()
            parser.AddParsedSubObject(screenType)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            nextUrl = Me.__BuildControltxtNextUrl()
            parser.AddParsedSubObject(nextUrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            prevUrl = Me.__BuildControltxtPrevUrl()
            parser.AddParsedSubObject(prevUrl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            compSerial = Me.__BuildControlhdnCompSerial()
            parser.AddParsedSubObject(compSerial)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "             "))
            hideDuration = Me.__BuildControlHdnHideDuration()
            parser.AddParsedSubObject(hideDuration)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""MedTable"" class=""InnTable"" style=""padding: 0px; box-sizing: border-box;"">" & vbCrLf & "                "))
            updatePanel = Me.__BuildControlUpdPanel()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14261, 282, True))
            rowCount = Me.__BuildControlhidRptRowCount()
            parser.AddParsedSubObject(rowCount)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14543, 395, True))
            saveButton = Me.__BuildControlbtSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <img src=""../Img/settings16x16.png"" id=""imgbtnSettings"" class=""NewButton"" style=""float: left;"" />" & vbCrLf & "            "))
            showVitals = Me.__BuildControlchkShowVitals()
            parser.AddParsedSubObject(showVitals)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            showPrev = Me.__BuildControlChkShowPrev()
            parser.AddParsedSubObject(showPrev)
            parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "            <div id=""divFollowup"" style=""float:left;padding: 3px; border: 1px solid #c1bbbb;background-color: #c7c7c7;margin-left: 12px;"" >" & vbCrLf & "                 "))
            followup = Me.__BuildControlchkFollowup()
            parser.AddParsedSubObject(followup)
            parser.AddParsedSubObject(New LiteralControl("<label for=""chkFollowup"" style=""word-spacing:0px;color:Black;margin-left:2px;cursor:pointer;font-weight: bold;"">Follow up</label>" & vbCrLf & "            </div> " & vbCrLf & "            "))
            followupButton = Me.__BuildControlbtnFollowup()
            parser.AddParsedSubObject(followupButton)
            parser.AddParsedSubObject(New LiteralControl("          " & vbCrLf & "        </div>" & vbCrLf & "        <iframe id=""divTemplateFrame"" style=""display: none""></iframe>" & vbCrLf & "    "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_complaintexam_aspx)
            Me.InitializeCulture()
            __ctrl.EnableEventValidation = False
            Dim form As HtmlForm = Me.__BuildControlMedicalHistory()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(form)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 14938, 7074, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            __w.Write("'.length != 0) {" & vbCrLf & "                $('textarea').css(""min-height"", '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            Me.WriteUTF8ResourceString(__w, 22012, 848, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 22860, 2938, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MenuName")))
            Me.WriteUTF8ResourceString(__w, 25798, 10047, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 35845, 663, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 36508, 4360, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
            __w.Write("' + ""&VisitNo="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("';" & vbCrLf & "                    url = url + ""&DoCode="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + ""&VisitDate="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            __w.Write("';" & vbCrLf & "                    url = url + ""&OPIP="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("OPIP")))
            __w.Write("' + ""&cvslno="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("cvslno")))
            __w.Write("';" & vbCrLf & "                    url = url + ""&MenuId="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MenuId")))
            Me.WriteUTF8ResourceString(__w, 40868, 3324, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("SinglePage")))
            Me.WriteUTF8ResourceString(__w, 44192, 1143, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' + ""&AutoSelect="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("AutoSelect")))
            __w.Write("' + ""&SinglePage="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("SinglePage")))
            __w.Write("' + ""&DoCode="" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 45335, 4223, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 49558, 478, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""8"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"")) {" & vbCrLf & "                    if ($('#chkShowVitals').is("":checked"")) {" & vbCrLf & "                        if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowVitalsInCFCmpts"", 'Y');" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInCFCmpts"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 50036, 665, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowVitalsInCFCmpts"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 50701, 2598, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"" || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""8"")) {" & vbCrLf & "                    if ($('#ChkShowPrev').is("":checked"")) {" & vbCrLf & "                        if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInCmptsAndExam"", 'Y');" & vbCrLf & "                            SaveLocalStorage(""EMRShowVitalsInCmptsAndExam"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 53299, 659, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInCmptsAndExam"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 53958, 2481, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""3"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""4"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""6"")) {" & vbCrLf & "                    if ($('#ChkShowPrev').is("":checked"")) {" & vbCrLf & "                        if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInHistOfCmpts"", 'Y');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""3"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInPastMedHist"", 'Y');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""4"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInPastSurHist"", 'Y');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInRevwOfSystems"", 'Y');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 56439, 294, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInHistOfCmpts"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""3"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInPastMedHist"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""4"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInPastSurHist"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") {" & vbCrLf & "                            SaveLocalStorage(""EMRShowPreDataInRevwOfSystems"", 'N');" & vbCrLf & "                        }" & vbCrLf & "                        else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 56733, 1746, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("');" & vbCrLf & "            });" & vbCrLf & vbCrLf & "            $('body').on('keydown', '#rptComplaintExam_txtFootDesc', '', function (event) {" & vbCrLf & "                if (event.keyCode == 13) {" & vbCrLf & "                    if ($(this).val() != """") {" & vbCrLf & "                        if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '2') || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 58479, 401, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '1') || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '2')) {" & vbCrLf & "                            ShowError(""Warning"", 'Enter Complaint');" & vbCrLf & "                        }" & vbCrLf & "                        else if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '3')) {" & vbCrLf & "                            ShowError(""Warning"", 'Enter Past Medical History');" & vbCrLf & "                        }" & vbCrLf & "                        else if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '4')) {" & vbCrLf & "                            ShowError(""Warning"", 'Enter Past Surgical History');" & vbCrLf & "                        }" & vbCrLf & "                        else if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '5') || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == '6') || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 58880, 4440, False)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 63320, 531, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 63851, 1270, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") {" & vbCrLf & "                $("".ClsType10"").hide();" & vbCrLf & "            }" & vbCrLf & "            if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("AutoSelect")))
            __w.Write("' != ""Y"") {" & vbCrLf & "                $(""#btnTemplate,#divEMRTemplate"").hide();" & vbCrLf & "            }" & vbCrLf & "            if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            __w.Write("'.length != 0) {" & vbCrLf & "                $('textarea').css(""min-height"", '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            __w.Write("');" & vbCrLf & "            }" & vbCrLf & "            " & vbCrLf & "            CheckPopup();" & vbCrLf & "            var CollapseDiv = GetLocalStorage(""EMRCollapseSubDivson_"" + '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 65121, 838, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Popup")))
            Me.WriteUTF8ResourceString(__w, 65959, 3610, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 69569, 531, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 70100, 864, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("'==""2"")||('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("'==""3"")||('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("'==""4"")||('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("'==""5"")||('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("'==""6"")||('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 70964, 3042, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""6"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""8"")) {" & vbCrLf & "        $('#tblComplaintExam').addClass(""WidthAdjustForCmtsAndExam"");" & vbCrLf & "        $('#tblComplaintExam').parent().prev().find('table').addClass(""WidthAdjustForCmtsAndExam"");" & vbCrLf & "    }" & vbCrLf & "    else if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 74006, 323, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") {" & vbCrLf & "                ShowVitals = GetLocalStorage(""EMRShowVitalsInCmptsAndExam"");" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInCmptsAndExam"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") {" & vbCrLf & "                ShowVitals = GetLocalStorage(""EMRShowVitalsInCFCmpts"");" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInCFCmpts"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") {" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInHistOfCmpts"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""3"") {" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInPastMedHist"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""4"") {" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInPastSurHist"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") {" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInRevwOfSystems"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""6"") {" & vbCrLf & "                ShowPrevData = GetLocalStorage(""EMRShowPreDataInPhysExamination"");" & vbCrLf & "            }" & vbCrLf & "            else if ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            Me.WriteUTF8ResourceString(__w, 74329, 997, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""10"") {" & vbCrLf & "                $(""#rptComplaintExam_txtDetails_0"").focus();" & vbCrLf & "            }" & vbCrLf & "            else if (('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""1"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""2"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""3"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""4"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""5"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""6"") || ('")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("Type")))
            __w.Write("' == ""8"")) {" & vbCrLf & "                $(""#rptComplaintExam_txtFootDesc"").focus();" & vbCrLf & "            }" & vbCrLf & "        }" & vbCrLf & vbCrLf & "        function InsertEMRTemplate(Type) {" & vbCrLf & "            $(""#divDictionary"").hide();" & vbCrLf & "            var docode = '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            Me.WriteUTF8ResourceString(__w, 75326, 2195, True)
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            __w.Write("'.length!=0) {" & vbCrLf & "                o.style.height = '")
            __w.Write(HttpUtility.JavaScriptStringEncode(Request("MinLength")))
            __w.Write("';" & vbCrLf & "            } else {" & vbCrLf & "                o.style.height = ""1px"";" & vbCrLf & "            }           " & vbCrLf & "            o.style.height = (0 + o.scrollHeight) + ""px"";" & vbCrLf & "        }" & vbCrLf & vbCrLf & "    </script>" & vbCrLf & "    <!-- Script for Medical Dictionary -->" & vbCrLf & "</head>" & vbCrLf & "<body>" & vbCrLf & "    ")
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -1916832388
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
