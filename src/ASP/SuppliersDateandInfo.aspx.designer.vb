Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class pharmacystore_suppliersdateandinfo_aspx
        Inherits Global.PharmacyStore_SuppliersDateandInfo

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/SuppliersDateandInfo.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/SuppliersDateandInfo.aspx"
                dependencies(1) = "~/PharmacyStore/SuppliersDateandInfo.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim headTitle As New HtmlTitle()
            Dim parser As IParserAccessor = headTitle
            parser.AddParsedSubObject(New LiteralControl("Supplier's Days and Info"))
            Return headTitle
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlMeta
            Dim meta As New HtmlMeta()
            CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            meta.Content = "text/html; charset=utf-8"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control10() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim headTitle As HtmlTitle = __BuildControl__control3()
            Dim meta As HtmlMeta
            Dim styleLink, patientRecordLink, nsStyleLink, jqueryUiLink, paginationLink, dateTimePickerLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(headTitle)
            meta = __BuildControl__control4()
            parser.AddParsedSubObject(meta)
            styleLink = __BuildControl__control5()
            parser.AddParsedSubObject(styleLink)
            patientRecordLink = __BuildControl__control6()
            parser.AddParsedSubObject(patientRecordLink)
            nsStyleLink = __BuildControl__control7()
            parser.AddParsedSubObject(nsStyleLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
            jqueryUiLink = __BuildControl__control8()
            parser.AddParsedSubObject(jqueryUiLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/jquery-DT-pagination.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            paginationLink = __BuildControl__control9()
            parser.AddParsedSubObject(paginationLink)
            dateTimePickerLink = __BuildControl__control10()
            parser.AddParsedSubObject(dateTimePickerLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 5970, True))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                    Working...Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim progress As New UpdateProgress()
            updateProgress1 = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            progress.ID = "updateProgress1"
            Return progress
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6319, 1480, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(6, 5)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                    <tr class=""TableData"">" & vbCrLf & "                                                        <td style=""text-align: left; font-weight: bold;"">" & vbCrLf & "                                                            ")
            literal.SetStaticString(1, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: left; cursor: pointer;"" data-supcode=' ")
            literal.SetStaticString(2, "'>" & vbCrLf & "                                                            ")
            literal.SetStaticString(3, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: left;"">" & vbCrLf & "                                                            ")
            literal.SetStaticString(4, vbCrLf & "                                                        </td>" & vbCrLf & "                                                        <td style=""text-align: left;"">" & vbCrLf & "                                                            ")
            literal.SetStaticString(5, vbCrLf & "                                                        </td>" & vbCrLf & "                                                    </tr>" & vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control15
            Return literal
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("code"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(2, Convert.ToString(item.DataItem("suc_name"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(IIf(item.DataItem("supply") = "0", "", "<img src='../Img/Confirm.png' title='' style='float: left;' >"), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("itemorder") = "0", "", "<img src='../Img/Confirm.png' title='' style='float: left;' >"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control14(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control15()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </table>" & vbCrLf & "                                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlrptList() As Repeater
            Dim list As New Repeater()
            rptList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control14))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            list.ID = "rptList"
            list.Visible = True
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControldivRpt() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divRpt = div
            div.ID = "divRpt"
            CType(div, IAttributeAccessor).SetAttribute("style", "overflow: hidden; height: 100%; padding: 0px; box-sizing: border-box;")
            Dim list As Repeater
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div style=""height: 350px; overflow: hidden;"">" & vbCrLf & "                                            "))
            list = __BuildControlrptList()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                        </br>" & vbCrLf & "                                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlinfodiv() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            infodiv = div
            CType(div, IAttributeAccessor).SetAttribute("class", "cssNoContent")
            div.ID = "infodiv"
            CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: 59px; display: block")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        No Data Found !" & vbCrLf & "                                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControldivCenter() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divCenter = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft")
            div.ID = "divCenter"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%; border-top-color: rgb(221, 221, 221); box-sizing: border-box;")
            Dim reportDiv, infoDivision As HtmlGenericControl
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7799, 442, True))
            reportDiv = __BuildControldivRpt()
            parser.AddParsedSubObject(reportDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            infoDivision = __BuildControlinfodiv()
            parser.AddParsedSubObject(infoDivision)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControldivRight() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divRight = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "bedshift_popup_lft")
            div.ID = "divRight"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; float: left; margin-top: 0%; height:350px;overflow:auto;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlhdnselday() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnselday = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnselday"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlhdncode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdncode = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdncode"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlbtndisp() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btndisp = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btndisp"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlbtnshowdet() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnshowdet = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnshowdet"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim centerDiv, rightDiv As HtmlGenericControl
            Dim selectedDayField, codeField As HtmlInputHidden
            Dim displayButton, showDetailsButton As HtmlInputButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8241, 3960, True))
            centerDiv = __BuildControldivCenter()
            parser.AddParsedSubObject(centerDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12201, 423, True))
            rightDiv = __BuildControldivRight()
            parser.AddParsedSubObject(rightDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                      " & vbCrLf & "                    </table>" & vbCrLf & vbCrLf & vbCrLf & vbCrLf & vbCrLf & "                </div>" & vbCrLf & vbCrLf & "                "))
            selectedDayField = __BuildControlhdnselday()
            parser.AddParsedSubObject(selectedDayField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            codeField = __BuildControlhdncode()
            parser.AddParsedSubObject(codeField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            displayButton = __BuildControlbtndisp()
            parser.AddParsedSubObject(displayButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            showDetailsButton = __BuildControlbtnshowdet()
            parser.AddParsedSubObject(showDetailsButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control18() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btndisp"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControl__control19() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnshowdet"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControl__control17(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim displayTrigger As AsyncPostBackTrigger = __BuildControl__control18()
            __ctrl.Add(displayTrigger)
            Dim showDetailsTrigger As AsyncPostBackTrigger = __BuildControl__control19()
            __ctrl.Add(showDetailsTrigger)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            panel.ID = "UpdatePanel1"
            ' Mono's UpdatePanel lacks IAttributeAccessor: through CObj the cast is checked at run time.
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "width: 100%; height: 100%;")
            __BuildControl__control17(panel.Triggers)
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Function __BuildControlform1() As HtmlForm
            Dim pageForm As New HtmlForm()
            form1 = pageForm
            pageForm.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = pageForm
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""div1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "            Refreshing...." & vbCrLf & "        </div>" & vbCrLf & "        "))
            progress = __BuildControlupdateProgress1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "        "))
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    "))
            Return pageForm
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_suppliersdateandinfo_aspx)
            InitializeCulture()
            Dim head As HtmlHead
            Dim pageForm As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12624, 357, True))
            pageForm = __BuildControlform1()
            parser.AddParsedSubObject(pageForm)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -224139105
        End Function

        <System.Diagnostics.DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
