Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class theatre_resourceapprovalmarking_aspx
        Inherits Global.Theatre_ResourceApprovalMarking
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/Theatre/ResourceApprovalMarking.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Theatre/ResourceApprovalMarking.aspx"
                dependencies(1) = "~/Theatre/ResourceApprovalMarking.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Resource Approval Marking"))
            Return title
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control4() As HtmlMeta
            Dim meta As New HtmlMeta()
            CType(meta, IAttributeAccessor).SetAttribute("charset", "utf-8")
            Return meta
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control5() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Name = "description"
            meta.Content = "Ellíder CAS - Centralised Appointment System"
            Return meta
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control6() As HtmlMeta
            Dim meta As New HtmlMeta()
            meta.Name = "author"
            meta.Content = "Example Health Software"
            Return meta
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/bluestyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/StyleForms.css"
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control10() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control11() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control12() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/StatusMenuCss/StatusMenu.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control14() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            Dim charsetMeta As HtmlMeta = __BuildControl__control4()
            parser.AddParsedSubObject(charsetMeta)
            Dim descriptionMeta As HtmlMeta = __BuildControl__control5()
            parser.AddParsedSubObject(descriptionMeta)
            Dim authorMeta As HtmlMeta = __BuildControl__control6()
            parser.AddParsedSubObject(authorMeta)
            Dim blueStyleLink As HtmlLink = __BuildControl__control7()
            parser.AddParsedSubObject(blueStyleLink)
            Dim styleFormsLink As HtmlLink = __BuildControl__control8()
            parser.AddParsedSubObject(styleFormsLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <!-- Fav and touch icons -->" & vbCrLf & "    "))
            Dim iconLink As HtmlLink = __BuildControl__control9()
            parser.AddParsedSubObject(iconLink)
            Dim iconLink2 As HtmlLink = __BuildControl__control10()
            parser.AddParsedSubObject(iconLink2)
            Dim emrStyleLink As HtmlLink = __BuildControl__control11()
            parser.AddParsedSubObject(emrStyleLink)
            Dim statusMenuLink As HtmlLink = __BuildControl__control12()
            parser.AddParsedSubObject(statusMenuLink)
            Dim patientRecordLink As HtmlLink = __BuildControl__control13()
            parser.AddParsedSubObject(patientRecordLink)
            Dim jqueryUiLink As HtmlLink = __BuildControl__control14()
            parser.AddParsedSubObject(jqueryUiLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 13717, True))
            Return head
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlDivRightCloseButton() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivRightCloseButton = div
            div.ID = "DivRightCloseButton"
            CType(div, IAttributeAccessor).SetAttribute("style", "position: absolute; top: 0px; right: 4px; width: 15px; height: 20px; border-bottom-color: white; border-bottom-width: 1px; background-color: rgb(211, 71, 27);")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <img src=""../Img/whiteclose.png"" id=""btnDialogClose"" style=""margin-left: -3px;"" title=""Close"">" & vbCrLf & "    "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControldivPatientTitle() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divPatientTitle = div
            CType(div, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            div.ID = "divPatientTitle"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlScriptManager2() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager2 = manager
            manager.ID = "ScriptManager2"
            Return manager
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblname() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lblname = label
            label.ID = "lblname"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return label
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllblname1() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lblname1 = label
            label.ID = "lblname1"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return label
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdntype() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdntype = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdntype"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 98%")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtName")
            input.ID = "txtName"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnCode"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnSpeciality() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnSpeciality = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnSpeciality"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtEQName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtEQName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 98%")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtEQName")
            input.ID = "txtEQName"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnEQCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnEQCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnEQCode"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtSNName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtSNName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 98%")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtSNName Mandatory")
            input.ID = "txtSNName"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnSNCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnSNCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnSNCode"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtANSName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtANSName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 98%")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtANSName")
            input.ID = "txtANSName"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnANSCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnANSCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnANSCode"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnANSSpeciality() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnANSSpeciality = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnANSSpeciality"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtCNName() As HtmlInputText
            Dim input As New HtmlInputText()
            txtCNName = input
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 98%")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtCNName Mandatory")
            input.ID = "txtCNName"
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhdnCNCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnCNCode = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnCNCode"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControllbldate() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            lbldate = label
            label.ID = "lbldate"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 21px;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    From Date:" & vbCrLf & "                                                "))
            Return label
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtFrom() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFrom = input
            input.Name = "txtFrom"
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFrom"
            input.MaxLength = 10
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(input, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 98%;")
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlLabel1() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Label1 = label
            label.ID = "Label1"
            CType(label, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    To Date:" & vbCrLf & "                                                "))
            Return label
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControltxtTo() As HtmlInputText
            Dim input As New HtmlInputText()
            txtTo = input
            input.Name = "txtTo"
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtTo"
            input.MaxLength = 10
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(input, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 98%;")
            Return input
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnSearch() As Button
            Dim button As New Button()
            btnSearch = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btnSearch"
            button.CssClass = "NewButton"
            button.AccessKey = "R"
            button.Text = "Search [Alt+R]"
            CType(button, IAttributeAccessor).SetAttribute("Style", "margin-left: 5px; width: 100px; margin-bottom: -6px;")
            button.UseSubmitBehavior = False
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnClear = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnClear"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.Value = "Clear [Alt+C]"
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "c")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControldivDate1() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divDate1 = div
            div.ID = "divDate1"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(div, IAttributeAccessor).SetAttribute("style", "background-color: rgb(240, 240, 240); color: black; height: 45px; padding: 6px; box-sizing: border-box; width: 100%;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13717, 271, True))
            Dim nameLabel As HtmlGenericControl = __BuildControllblname()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim nameLabel1 As HtmlGenericControl = __BuildControllblname1()
            parser.AddParsedSubObject(nameLabel1)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 20%"">" & vbCrLf & "                                                "))
            Dim typeHidden As HtmlInputHidden = __BuildControlhdntype()
            parser.AddParsedSubObject(typeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim nameInput As HtmlInputText = __BuildControltxtName()
            parser.AddParsedSubObject(nameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim codeHidden As HtmlInputHidden = __BuildControlhdnCode()
            parser.AddParsedSubObject(codeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim specialityHidden As HtmlInputHidden = __BuildControlhdnSpeciality()
            parser.AddParsedSubObject(specialityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim equipmentNameInput As HtmlInputText = __BuildControltxtEQName()
            parser.AddParsedSubObject(equipmentNameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim equipmentCodeHidden As HtmlInputHidden = __BuildControlhdnEQCode()
            parser.AddParsedSubObject(equipmentCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim snNameInput As HtmlInputText = __BuildControltxtSNName()
            parser.AddParsedSubObject(snNameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim snCodeHidden As HtmlInputHidden = __BuildControlhdnSNCode()
            parser.AddParsedSubObject(snCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                                "))
            Dim ansNameInput As HtmlInputText = __BuildControltxtANSName()
            parser.AddParsedSubObject(ansNameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim ansCodeHidden As HtmlInputHidden = __BuildControlhdnANSCode()
            parser.AddParsedSubObject(ansCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim ansSpecialityHidden As HtmlInputHidden = __BuildControlhdnANSSpeciality()
            parser.AddParsedSubObject(ansSpecialityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim cnNameInput As HtmlInputText = __BuildControltxtCNName()
            parser.AddParsedSubObject(cnNameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim cnCodeHidden As HtmlInputHidden = __BuildControlhdnCNCode()
            parser.AddParsedSubObject(cnCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%""></span> <span id=""dispdate"" class=""dispdate"">" & vbCrLf & "                                                "))
            Dim dateLabel As HtmlGenericControl = __BuildControllbldate()
            parser.AddParsedSubObject(dateLabel)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "                                            <td style=""width: 6%"">" & vbCrLf & "                                                "))
            Dim fromInput As HtmlInputText = __BuildControltxtFrom()
            parser.AddParsedSubObject(fromInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 8%"">" & vbCrLf & "                                                "))
            Dim toLabel As HtmlGenericControl = __BuildControlLabel1()
            parser.AddParsedSubObject(toLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 6%"">" & vbCrLf & "                                                "))
            Dim toInput As HtmlInputText = __BuildControltxtTo()
            parser.AddParsedSubObject(toInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </span>" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width: 25%;text-align: right;"">" & vbCrLf & "                                                "))
            Dim searchButton As Button = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim clearButton As HtmlInputButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    </table>" & vbCrLf & "                                "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlAppSearch() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            AppSearch = div
            div.TemplateControl = Me
            div.ID = "AppSearch"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; background: none; padding: 2px")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim dateDiv As HtmlGenericControl = __BuildControldivDate1()
            parser.AddParsedSubObject(dateDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control16(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    <div class=""divNormalMessage"">" & vbCrLf & "                                        Processing.. Please Wait..." & vbCrLf & "                                    </div>" & vbCrLf & "                                "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As New UpdateProgress()
            divLoadMessage = progress
            progress.TemplateControl = Me
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control18() As CheckBox
            Dim selectAll As New CheckBox()
            selectAll.TemplateControl = Me
            selectAll.ApplyStyleSheetSkin(Me)
            selectAll.ToolTip = "Select All"
            selectAll.ID = "chkSelectAll"
            selectAll.CssClass = "SelAll"
            Return selectAll
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control17(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13988, 2053, True))
            Dim selectAll As CheckBox = __BuildControl__control18()
            parser.AddParsedSubObject(selectAll)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16041, 331, True))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control20() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                        <tr class=""RwData"" style=""color: Black;font-size:13px"">" & vbCrLf & "                                            <td class=""tblRwIndx"" style=""width:4%;padding-left:2px"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control20
            Return literal
        End Function

        Public Sub __DataBind__control20(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control21
            Return hidden
        End Function

        Public Sub __DataBinding__control21(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidTBSlno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            Return hidden
        End Function

        Public Sub __DataBinding__control22(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("TB_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidVisitNo"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control23
            Return hidden
        End Function

        Public Sub __DataBinding__control23(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("VSC_SLNOUNIQ"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:15%"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control24
            Return literal
        End Function

        Public Sub __DataBind__control24(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("PatientNo"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidPtno"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control25
            Return hidden
        End Function

        Public Sub __DataBinding__control25(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("PatientNo"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(7, 6)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:15%"" title='")
            literal.SetStaticString(1, "'>" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                            </td>" & vbCrLf & "                                            " & vbCrLf & "                                            <td style=""width:12%"">" & vbCrLf & "                                                <span>" & vbCrLf & "                                                      " & vbCrLf & "                                                    ")
            literal.SetStaticString(3, "</span> <span style='color: #FF4500;'>" & vbCrLf & vbCrLf & "                                                         ")
            literal.SetStaticString(4, vbCrLf & "                                                       " & vbCrLf & "                                                    </span><span style='margin-left: -2px;'>Y&nbsp;</span><span style='color: #FF4500;'>" & vbCrLf & vbCrLf & "                                                         ")
            literal.SetStaticString(5, vbCrLf & "                                                      " & vbCrLf & "                                                    </span></span><span style='margin-left: -2px;'>M&nbsp;</span> <span style='color: #FF4500;'>" & vbCrLf & vbCrLf & "                                                           ")
            literal.SetStaticString(6, vbCrLf & "                                                       " & vbCrLf & "                                                    </span></span><span style='margin-left: -2px;'>D</span>" & vbCrLf & vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control26
            Return literal
        End Function

        Public Sub __DataBind__control26(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("PatientName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(2, Convert.ToString(item.DataItem("ptSex") + " /", CultureInfo.CurrentCulture))
            literal.SetDataBoundString(3, Convert.ToString(IIf(item.DataItem("PTN_YEARAGE") = 0, "", item.DataItem("PTN_YEARAGE")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(4, Convert.ToString(IIf(item.DataItem("PTN_MONTHAGE") = 0, "", item.DataItem("PTN_MONTHAGE")), CultureInfo.CurrentCulture))
            literal.SetDataBoundString(5, Convert.ToString(IIf(item.DataItem("PTN_DAYAGE") = 0, "", item.DataItem("PTN_DAYAGE")), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control27() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidGender"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control27
            Return hidden
        End Function

        Public Sub __DataBinding__control27(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Gender"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidYRage"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control28
            Return hidden
        End Function

        Public Sub __DataBinding__control28(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("PTN_YEARAGE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidMAge"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
            Return hidden
        End Function

        Public Sub __DataBinding__control29(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("PTN_MONTHAGE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidDAge"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control30
            Return hidden
        End Function

        Public Sub __DataBinding__control30(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("PTN_DAYAGE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control31() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:15%"" title='")
            literal.SetStaticString(1, "'>" & vbCrLf & "                                                ")
            literal.SetStaticString(2, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control31
            Return literal
        End Function

        Public Sub __DataBind__control31(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("TheatreName"), CultureInfo.CurrentCulture)))
            literal.SetDataBoundString(1, System.Web.HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("TheatreName"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control32() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "THcode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control32
            Return hidden
        End Function

        Public Sub __DataBinding__control32(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("TheatreCode"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control33() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "THname"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control33
            Return hidden
        End Function

        Public Sub __DataBinding__control33(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("TheatreName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control34() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:15%"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control34
            Return literal
        End Function

        Public Sub __DataBind__control34(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            Dim dateHelper As New GenFunction()
            literal.SetDataBoundString(0, Convert.ToString(dateHelper.GetDateString(CDate(If(IsDBNull(item.DataItem("ScheduledTime")), Nothing, item.DataItem("ScheduledTime"))), "dd/MM/yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control35() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidSurdate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control35
            Return hidden
        End Function

        Public Sub __DataBinding__control35(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            Dim dateHelper As New GenFunction()
            hidden.Value = Convert.ToString(dateHelper.GetDateString(CDate(If(IsDBNull(item.DataItem("ScheduledTime")), Nothing, item.DataItem("ScheduledTime"))), "dd/MM/yyyy hh:mm:ss tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control36() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""width:12%"">" & vbCrLf & "                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control36
            Return literal
        End Function

        Public Sub __DataBind__control36(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, System.Web.HttpUtility.HtmlEncode(Convert.ToString(item.DataItem("Surgery"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidSurgery"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control37
            Return hidden
        End Function

        Public Sub __DataBinding__control37(sender As Object, e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("Surgery"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control38() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                <img ")
            literal.SetStaticString(1, vbCrLf & "                                                    src=""../Img/Emergency.png"" />" & vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""padding-left:10px"" class=""selectclass"">" & vbCrLf & "                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control38
            Return literal
        End Function

        Public Sub __DataBind__control38(sender As Object, e As EventArgs)
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(IIf(item.DataItem("TBC_EMERGENCY") = "Y", "style='display:block;float: right;'", "style='display:none;'"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control39() As CheckBox
            Dim rowSelect As New CheckBox()
            rowSelect.TemplateControl = Me
            rowSelect.ApplyStyleSheetSkin(Me)
            CType(rowSelect, IAttributeAccessor).SetAttribute("Style", "")
            rowSelect.ID = "chkRoWSelect"
            CType(rowSelect, IAttributeAccessor).SetAttribute("class", "chkmailClass")
            Return rowSelect
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control19(__ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control20()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            Dim slnoHidden As HtmlInputHidden = __BuildControl__control21()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim tbSlnoHidden As HtmlInputHidden = __BuildControl__control22()
            parser.AddParsedSubObject(tbSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim visitNoHidden As HtmlInputHidden = __BuildControl__control23()
            parser.AddParsedSubObject(visitNoHidden)
            Dim patientNoLiteral As DataBoundLiteralControl = __BuildControl__control24()
            parser.AddParsedSubObject(patientNoLiteral)
            Dim patientNoHidden As HtmlInputHidden = __BuildControl__control25()
            parser.AddParsedSubObject(patientNoHidden)
            Dim patientLiteral As DataBoundLiteralControl = __BuildControl__control26()
            parser.AddParsedSubObject(patientLiteral)
            Dim genderHidden As HtmlInputHidden = __BuildControl__control27()
            parser.AddParsedSubObject(genderHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim yearAgeHidden As HtmlInputHidden = __BuildControl__control28()
            parser.AddParsedSubObject(yearAgeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim monthAgeHidden As HtmlInputHidden = __BuildControl__control29()
            parser.AddParsedSubObject(monthAgeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim dayAgeHidden As HtmlInputHidden = __BuildControl__control30()
            parser.AddParsedSubObject(dayAgeHidden)
            Dim theatreLiteral As DataBoundLiteralControl = __BuildControl__control31()
            parser.AddParsedSubObject(theatreLiteral)
            Dim theatreCodeHidden As HtmlInputHidden = __BuildControl__control32()
            parser.AddParsedSubObject(theatreCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Dim theatreNameHidden As HtmlInputHidden = __BuildControl__control33()
            parser.AddParsedSubObject(theatreNameHidden)
            Dim scheduleLiteral As DataBoundLiteralControl = __BuildControl__control34()
            parser.AddParsedSubObject(scheduleLiteral)
            Dim surgeryDateHidden As HtmlInputHidden = __BuildControl__control35()
            parser.AddParsedSubObject(surgeryDateHidden)
            Dim surgeryLiteral As DataBoundLiteralControl = __BuildControl__control36()
            parser.AddParsedSubObject(surgeryLiteral)
            Dim surgeryHidden As HtmlInputHidden = __BuildControl__control37()
            parser.AddParsedSubObject(surgeryHidden)
            Dim emergencyLiteral As DataBoundLiteralControl = __BuildControl__control38()
            parser.AddParsedSubObject(emergencyLiteral)
            Dim rowSelect As CheckBox = __BuildControl__control39()
            parser.AddParsedSubObject(rowSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control40(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </tbody>" & vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlrptBookingList() As Repeater
            Dim repeater As New Repeater()
            rptBookingList = repeater
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control17))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control19))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control40))
            repeater.ID = "rptBookingList"
            Return repeater
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlDivRepeater() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            DivRepeater = div
            div.TemplateControl = Me
            div.ID = "DivRepeater"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim bookingList As Repeater = __BuildControlrptBookingList()
            parser.AddParsedSubObject(bookingList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlcmdSave() As Button
            Dim button As New Button()
            cmdSave = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "cmdSave"
            button.AccessKey = "S"
            CType(button, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            button.TabIndex = 11
            button.Text = "Save [Alt+S]"
            CType(button, IAttributeAccessor).SetAttribute("Class", "NewButton")
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlcmdClose() As Button
            Dim button As New Button()
            cmdClose = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "cmdClose"
            CType(button, IAttributeAccessor).SetAttribute("Style", "width: 100px; cursor: pointer;")
            button.AccessKey = "O"
            button.Text = "Close [Alt+O]"
            button.TabIndex = 14
            CType(button, IAttributeAccessor).SetAttribute("Class", "NewButton")
            button.UseSubmitBehavior = False
            Return button
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlhidslnocancel() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidslnocancel = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidslnocancel"
            Return hidden
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControldivFooterTools() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            divFooterTools = div
            div.TemplateControl = Me
            div.ID = "divFooterTools"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGShadow")
            CType(div, IAttributeAccessor).SetAttribute("style", "position: fixed; bottom: 2px; left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px; overflow: hidden; box-sizing: border-box")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16372, 278, True))
            Dim saveButton As Button = __BuildControlcmdSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim closeButton As Button = __BuildControlcmdClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Dim cancelHidden As HtmlInputHidden = __BuildControlhidslnocancel()
            parser.AddParsedSubObject(cancelHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control15(__ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim searchDiv As HtmlGenericControl = __BuildControlAppSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Dim loadMessage As UpdateProgress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(loadMessage)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <div id=""divMessage"" class=""divNormalMessage"" style=""display: none; width: 500px;"">" & vbCrLf & "                            </div>" & vbCrLf & "                            "))
            Dim repeaterDiv As HtmlGenericControl = __BuildControlDivRepeater()
            parser.AddParsedSubObject(repeaterDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                            "))
            Dim footerDiv As HtmlGenericControl = __BuildControldivFooterTools()
            parser.AddParsedSubObject(footerDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControl__control42() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "cmdSave"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control43() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "cmdClose"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControl__control44() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnSearch"
            trigger.EventName = "Click"
            Return trigger
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControl__control41(__ctrl As UpdatePanelTriggerCollection)
            Dim saveTrigger As AsyncPostBackTrigger = __BuildControl__control42()
            __ctrl.Add(saveTrigger)
            Dim closeTrigger As AsyncPostBackTrigger = __BuildControl__control43()
            __ctrl.Add(closeTrigger)
            Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control44()
            __ctrl.Add(searchTrigger)
        End Sub

        <DebuggerNonUserCode>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
            panel.ID = "UpdatePanel1"
            __BuildControl__control41(panel.Triggers)
            Return panel
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlAppLeftDiv() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            AppLeftDiv = div
            div.ID = "AppLeftDiv"
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%; height: 100%; top: 0px; box-sizing: border-box; position: initial; left: 0px; box-shadow: none")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim panel As UpdatePanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return div
        End Function

        <DebuggerNonUserCode>
        Private Function __BuildControlPatientSelect() As HtmlForm
            Dim form As New HtmlForm()
            PatientSelect = form
            form.ID = "PatientSelect"
            form.Name = "PatientSelect"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim manager As ScriptManager = __BuildControlScriptManager2()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div id=""SummaryDiv"" style=""width: 100%; height: 530px; box-sizing: border-box; padding: 2px; margin-top: 1px;"">" & vbCrLf & "                "))
            Dim leftDiv As HtmlGenericControl = __BuildControlAppLeftDiv()
            parser.AddParsedSubObject(leftDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            </div>" & vbCrLf & vbCrLf & "        "))
            Return form
        End Function

        <DebuggerNonUserCode>
        Private Sub __BuildControlTree(__ctrl As theatre_resourceapprovalmarking_aspx)
            InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            Dim head As HtmlHead = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim closeButtonDiv As HtmlGenericControl = __BuildControlDivRightCloseButton()
            parser.AddParsedSubObject(closeButtonDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divLoadStatus1"" class=""divLoadStatus"" style=""display: none; top: 40px"">" & vbCrLf & "        Refreshing...." & vbCrLf & "    </div>" & vbCrLf & "    "))
            Dim titleDiv As HtmlGenericControl = __BuildControldivPatientTitle()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""PGBorder"" style=""padding: 0px"">" & vbCrLf & "        "))
            Dim form As HtmlForm = __BuildControlPatientSelect()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -899009352
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
