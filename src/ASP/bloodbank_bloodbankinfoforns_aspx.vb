Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class bloodbank_bloodbankinfoforns_aspx
        Inherits Global.BloodBank_BloodBankInfoforNS

        ''' <summary>
        ''' Shared by every instance of the page in the application domain, so the one-time setup in
        ''' the constructor runs only on the first construction and later instances reuse the two
        ''' fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's block of static markup; each CreateResourceBasedLiteralControl call
        ''' cuts a slice out of it by offset and length, so it must be attached with
        ''' SetStringResourcePointer before the control tree is built.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the .aspx and .aspx.vb paths, filled once here and registered on every
        ''' instance in FrameworkInitialize as the page's file dependencies.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Fixes the page's own location; relative hrefs such as ../Img and ../css in the head
            ' resolve against its folder ~/BloodBank/, so they point at folders under the
            ' application root.
            Me.AppRelativeVirtualPath = "~/BloodBank/BloodBankInfoforNS.aspx"
            ' Only the first construction reads the string resource and builds the dependency
            ' list; the flag is set last, after both shared fields have been filled.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' New String(1) declares an upper bound of 1, which gives exactly two slots, one
                ' for the markup file and one for its code-behind.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/BloodBank/BloodBankInfoforNS.aspx"
                dependencies(1) = "~/BloodBank/BloodBankInfoforNS.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Runs on every construction, not only the first. ScriptTimeout is in seconds, so
            ' 30,000,000 is roughly 347 days (30,000,000 / 86,400). ASP.NET applies it only when
            ' compilation debug is off.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers named by convention, such as Page_Load, are not hooked up
        ''' by name; the base class has to attach its page events with Handles clauses or
        ''' AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' The fixed caption is added as the title's only child, so it is the text the browser
            ' shows unless code replaces the title's contents.
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Blood Bank :: Donor Registration. "))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            ' The rel value is set as a raw attribute; HtmlLink has no property for it, so it is
            ' passed through unchanged to the rendered tag.
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            ' Site-wide style sheet, linked before EMRPatientRecord.css and the jQuery UI theme,
            ' so rules in the later sheets win when selectors tie.
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            ' The jQuery UI theme sheet is linked last of the three, so its rules come after both
            ' EMR sheets in the cascade.
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Built with the tag name head; as the page's head control it is what Page.Header
            ' returns, so code and themes that add to the header find it.
            Dim head As New HtmlHead("head")
            Dim parser As IParserAccessor = head
            ' Children render in the order added: title, favicon, the three style sheets, and then
            ' 602 characters of static markup taken from the start of the string resource.
            parser.AddParsedSubObject(__BuildControl__control3())
            parser.AddParsedSubObject(__BuildControl__control4())
            parser.AddParsedSubObject(__BuildControl__control5())
            parser.AddParsedSubObject(__BuildControl__control6())
            parser.AddParsedSubObject(__BuildControl__control7())
            ' Resource slices follow one another without gaps: this one covers offsets 0 to 602,
            ' the repeater header continues at 602 for 1964 characters, and the panel content
            ' starts at 2566 = 602 + 1964.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 602, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPatientTitle() As HtmlGenericControl
            ' The div sits outside form1 and holds only a fixed heading; keeping a reference in
            ' divPatientTitle lets the base class change its text or visibility in code.
            Dim div As New HtmlGenericControl("div")
            Me.divPatientTitle = div
            CType(div, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            div.ID = "divPatientTitle"
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        Blood Request Status" & vbCrLf & "    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' Only one ScriptManager is allowed per page; it is what makes the UpdatePanel's
            ' partial postbacks work.
            Dim manager As New ScriptManager()
            Me.ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The whole repeater header is one static 1964-character slice with no bound values;
            ' it renders once, before the first item.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(602, 1964, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As DataBoundLiteralControl
            ' DataBoundLiteralControl(3, 2) holds three static strings and two bound strings and
            ' renders them interleaved: static 0, bound 0, static 1, bound 1, static 2.
            Dim literal As New DataBoundLiteralControl(3, 2)
            literal.TemplateControl = Me
            ' Static 0 ends in id=' followed by a space, so with BR_CODE "R15" the opening row tag
            ' renders as id=' SelectedDonorRowR15'; static 1 closes the quote and opens the 8%
            ' centred serial-number cell.
            literal.SetStaticString(0, vbCrLf & "                                            <tr class=""TableData"" id=' ")
            literal.SetStaticString(1, "'" & vbCrLf & "                                                style=""height: 30px; cursor: pointer;"">" & vbCrLf & "                                                <td style=""width: 8%; "" align=""center"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(2, vbCrLf & "                                                    ")
            ' The bound strings stay empty until the repeater is data bound; the handler fills
            ' them separately for each row.
            AddHandler literal.DataBinding, AddressOf __DataBind__control11
            Return literal
        End Function

        ''' <summary>
        ''' Runs once per row during data binding. BindingContainer is the RepeaterItem holding this
        ''' literal, and DataItem is read late bound by column name, so each data item must support
        ''' a string indexer, as a DataRowView does.
        ''' </summary>
        Public Sub __DataBind__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            ' Bound 0 becomes the row id suffix, for example BR_CODE "R15" gives
            ' SelectedDonorRowR15, and bound 1 is the serial number shown in the first cell.
            literal.SetDataBoundString(0, Convert.ToString("SelectedDonorRow" & item.DataItem("BR_CODE"), Globalization.CultureInfo.CurrentCulture))
            ' Convert.ToString returns an empty string for DBNull, so a row with no SLno renders
            ' an empty first cell instead of failing.
            literal.SetDataBoundString(1, Convert.ToString(item.DataItem("SLno"), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputHidden
            ' Sits in the same cell as the serial number. Each RepeaterItem is a naming container,
            ' so the ID hidSLno, repeated in every row, gets a per-row client id prefix and rows
            ' do not clash.
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidSLno"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control12
            Return hidden
        End Function

        ''' <summary>
        ''' Uses the same column and conversion as the visible serial number, so the hidden value
        ''' matches what the row shows.
        ''' </summary>
        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("SLno"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            ' With (2, 1) it renders static 0, bound 0, static 1: it closes the serial cell, opens
            ' the 12% left-aligned cell and shows BR_CODE.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 12%; "" align=""left"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control13
            Return literal
        End Function

        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            ' Reads the same BR_CODE column used for the row id, so the visible code, the id
            ' suffix and hidRequestCode agree.
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("BR_CODE"), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' Holds the row's BR_CODE, so each row's request code is also available as a form
            ' value.
            hidden.ID = "hidRequestCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control14
            Return hidden
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BR_CODE"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the request-code cell and opens a 20% cell for the requested date.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 20%;"" align=""left"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control15
            Return literal
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            ' Converted with CurrentCulture, so a date column's text follows the culture set up by
            ' InitializeCulture before the tree was built.
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("BR_REQUESTEDDT"), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' This hidRequestDate belongs to a RepeaterItem, so it is a different control from the
            ' page-level hidRequestDate field assigned in __BuildControlhidRequestDate; the naming
            ' container keeps their client ids apart.
            hidden.ID = "hidRequestDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
            Return hidden
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BR_REQUESTEDDT"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the requested-date cell and opens a second 20% cell for the required date.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 20%; "" align=""left"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control17
            Return literal
        End Function

        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("BR_REQUIREDDT"), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPatientName"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
            Return hidden
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("BR_REQUIREDDT"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Opens the 25% cell that shows the requested components.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 25%; "" align=""left"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control19
            Return literal
        End Function

        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            ' CStr then Replace turns every -nbsp- marker into a spaced dash, so "PRBC-nbsp-FFP"
            ' shows as "PRBC - FFP". Unlike the other columns, a DBNull value here makes CStr
            ' throw an InvalidCastException during binding rather than rendering an empty cell.
            literal.SetDataBoundString(0, Convert.ToString(Replace(CStr(item.DataItem("RequstedComponents")), "-nbsp-", " - "), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidIPNO"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control20
            Return hidden
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(Replace(CStr(item.DataItem("RequstedComponents")), "-nbsp-", " - "), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            ' Closes the components cell and opens a 10% cell for USC_NAME.
            literal.SetStaticString(0, vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 10%; "" align=""left"">" & vbCrLf & "                                                    ")
            literal.SetStaticString(1, vbCrLf & "                                                    ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control21
            Return literal
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim literal As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            item = CType(literal.BindingContainer, RepeaterItem)
            literal.SetDataBoundString(0, Convert.ToString(item.DataItem("USC_NAME"), Globalization.CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidIndication"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control22
            Return hidden
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim item As RepeaterItem
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            item = CType(hidden.BindingContainer, RepeaterItem)
            hidden.Value = Convert.ToString(item.DataItem("USC_NAME"), Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputButton
            ' Rendered in every row; its type is button, so a click does not submit the form, and
            ' no server handler is attached here. The repeated ID btnViewStatus is made unique per
            ' row by the RepeaterItem naming container.
            Dim button As New HtmlInputButton()
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnViewStatus"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("title", "Click to view transfusion record")
            button.Value = "Transfusion Record"
            CType(button, IAttributeAccessor).SetAttribute("style", "margin-top: 0px")
            CType(button, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return button
        End Function

        ''' <summary>
        ''' Builds one table row per data item. The order of the children fixes the cell order:
        ''' serial number, request code, requested date, required date, components, USC_NAME and the
        ''' button, with each hidden input in the same cell as the value shown before it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControl__control11())
            parser.AddParsedSubObject(__BuildControl__control12())
            parser.AddParsedSubObject(__BuildControl__control13())
            parser.AddParsedSubObject(__BuildControl__control14())
            parser.AddParsedSubObject(__BuildControl__control15())
            parser.AddParsedSubObject(__BuildControl__control16())
            parser.AddParsedSubObject(__BuildControl__control17())
            parser.AddParsedSubObject(__BuildControl__control18())
            parser.AddParsedSubObject(__BuildControl__control19())
            parser.AddParsedSubObject(__BuildControl__control20())
            parser.AddParsedSubObject(__BuildControl__control21())
            parser.AddParsedSubObject(__BuildControl__control22())
            ' Closes the USC_NAME cell and opens the 15% centred cell that holds the button.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                <td style=""width: 15%;"" align=""center"">" & vbCrLf & "                                                    "))
            parser.AddParsedSubObject(__BuildControl__control23())
            ' Closes the row, so every item adds one complete row to the table that the header
            ' opened.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                </td>" & vbCrLf & "                                                " & vbCrLf & "                                            </tr>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' Closes the table element, which must have been opened in the static header markup
            ' because no item contains one.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </table>" & vbCrLf & "                                        "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptBloodBagStock() As Repeater
            ' Assigning rptBloodBagStock before the templates are set gives the base class the
            ' control to bind; header, item and footer templates are instantiated on each data
            ' binding, the item template once per row.
            Dim repeater As New Repeater()
            Me.rptBloodBagStock = repeater
            repeater.TemplateControl = Me
            ' CompiledTemplateBuilder wraps the build method; when the repeater instantiates a
            ' template it calls the method with the container, so __BuildControl__control9, 10 and
            ' 24 receive a RepeaterItem as __ctrl.
            repeater.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            repeater.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            repeater.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
            repeater.ID = "rptBloodBagStock"
            Return repeater
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLnodataApproved() As Label
            Dim label As New Label()
            Me.LBLnodataApproved = label
            label.TemplateControl = Me
            ' The stylesheet skin is applied before Text, style and ForeColor are set, so the
            ' values set here override anything the stylesheet theme supplies.
            label.ApplyStyleSheetSkin(Me)
            label.Text = "No Blood Requisition Found"
            CType(label, IAttributeAccessor).SetAttribute("Style", "font-weight: bold;")
            label.ID = "LBLnodataApproved"
            label.ForeColor = System.Drawing.Color.Red
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLBLdetail() As Label
            Dim label As New Label()
            Me.LBLdetail = label
            label.TemplateControl = Me
            label.ApplyStyleSheetSkin(Me)
            ' No text is set, so the label renders an empty span until the base class fills it.
            CType(label, IAttributeAccessor).SetAttribute("Style", "float: left; padding: 0px 0px 5px 0px;")
            label.ID = "LBLdetail"
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As BoundField
            ' DataField must name a column in the grid's data source; BoundField throws an
            ' exception during binding if the field is missing.
            Dim field As New BoundField()
            field.HeaderText = "Sl#"
            field.DataField = "SlNo"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Bag #"
            field.DataField = "BagNo"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Blood Group"
            field.DataField = "BLOODGROUP"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Issued Status"
            field.DataField = "ISStatus"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Cross Match Status"
            field.DataField = "CMStatus"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Process Status"
            field.DataField = "Processstat"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Return Status"
            field.DataField = "Returnstat"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Remarks"
            field.DataField = "Remarks"
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As BoundField = __BuildControl__control26()
            __ctrl.Add(slNoField)
            Dim bagNoField As BoundField = __BuildControl__control27()
            __ctrl.Add(bagNoField)
            Dim bloodGroupField As BoundField = __BuildControl__control28()
            __ctrl.Add(bloodGroupField)
            Dim issuedStatusField As BoundField = __BuildControl__control29()
            __ctrl.Add(issuedStatusField)
            Dim crossMatchStatusField As BoundField = __BuildControl__control30()
            __ctrl.Add(crossMatchStatusField)
            Dim processStatusField As BoundField = __BuildControl__control31()
            __ctrl.Add(processStatusField)
            Dim returnStatusField As BoundField = __BuildControl__control32()
            __ctrl.Add(returnStatusField)
            Dim remarksField As BoundField = __BuildControl__control33()
            __ctrl.Add(remarksField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdStatusInfo() As GridView
            Dim grid As New GridView()
            Me.grdStatusInfo = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.CssClass = "CommonTable dataTable"
            ' Width is set as 100 percent, so the grid stretches to its container rather than to
            ' its content.
            grid.Width = New Unit(100.0R, UnitType.Percentage)
            grid.ID = "grdStatusInfo"
            ' With GridLines set to None the table has no built-in rules, leaving borders to the
            ' CSS classes.
            grid.GridLines = GridLines.None
            ' With generated columns turned off only the eight bound fields show; any other
            ' columns in the data source are ignored.
            grid.AutoGenerateColumns = False
            __BuildControl__control25(grid.Columns)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlspanDonorCount() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Me.spanDonorCount = span
            span.TemplateControl = Me
            CType(span, IAttributeAccessor).SetAttribute("class", "UserName")
            ' Rendered from the start, unlike spnCount below, which starts hidden.
            span.Visible = True
            CType(span, IAttributeAccessor).SetAttribute("style", "border-radius: 10px 10px 10px 10px;margin-right: 20px;")
            span.ID = "spanDonorCount"
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlspnCount() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Me.spnCount = span
            span.TemplateControl = Me
            CType(span, IAttributeAccessor).SetAttribute("class", "UserName")
            ' Visible False on the server means the span is not sent to the browser at all, so
            ' client script cannot find it until server code sets Visible to True on a later
            ' request.
            span.Visible = False
            CType(span, IAttributeAccessor).SetAttribute("style", "border-radius: 10px 10px 10px 10px; margin-right: 20px;")
            span.ID = "spnCount"
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnRegistration() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnRegistration = button
            button.TemplateControl = Me
            button.ID = "btnRegistration"
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            ' Like btnRegClose, this button starts with server-side Visible False and is left out
            ' of the rendered markup until code makes it visible.
            button.Visible = False
            button.Value = "Save"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "height: 35px; width: 50px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnRegClose() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnRegClose = button
            button.TemplateControl = Me
            button.ID = "btnRegClose"
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.Visible = False
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.Value = "Close"
            CType(button, IAttributeAccessor).SetAttribute("style", "height: 35px; width: 50px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidReuestCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            ' Page-level hidden fields inside UPDpanel; their values travel with full and partial
            ' postbacks and can be read in the base class after the round trip.
            Me.hidReuestCode = hidden
            hidden.TemplateControl = Me
            hidden.ID = "hidReuestCode"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidRequestDate() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hidRequestDate = hidden
            hidden.TemplateControl = Me
            hidden.ID = "hidRequestDate"
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnStatusProcess() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnStatusProcess = button
            button.TemplateControl = Me
            button.ID = "btnStatusProcess"
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            ' Hidden only by CSS, so unlike the Visible False buttons above it is present in the
            ' markup and client script can reach it by id.
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            button.Value = "button"
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' The panel content interleaves static slices (2566 for 103, 2669 for 17, 2686 for 55
            ' and 2741 for 84 characters, each starting where the previous ended) with the server
            ' controls; the repeater comes first, then the no-data label, LBLdetail and the grid.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2566, 103, True))
            parser.AddParsedSubObject(__BuildControlrptBloodBagStock())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2669, 17, True))
            parser.AddParsedSubObject(__BuildControlLBLnodataApproved())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2686, 55, True))
            parser.AddParsedSubObject(__BuildControlLBLdetail())
            parser.AddParsedSubObject(New LiteralControl("                        " & vbCrLf & "                                "))
            parser.AddParsedSubObject(__BuildControlgrdStatusInfo())
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2741, 84, True))
            parser.AddParsedSubObject(__BuildControlspanDonorCount())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlspnCount())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnRegistration())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnRegClose())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlhidReuestCode())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlhidRequestDate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            parser.AddParsedSubObject(__BuildControlbtnStatusProcess())
            ' Closing markup for the panel content; the matching opening tags come from the static
            ' slices above.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUPDpanel() As UpdatePanel
            ' Controls built by __BuildControl__control8 live inside the panel's content template
            ' and are re-rendered on partial postbacks; the panel needs the ScriptManager that
            ' appears before it in form1.
            Dim panel As New UpdatePanel()
            Me.UPDpanel = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            panel.ID = "UPDpanel"
            CType(panel, IAttributeAccessor).SetAttribute("style", "width : 100%; height: 100%; box-sizing : border-box;")
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnCloseImgUpload() As HtmlInputSubmit
            ' A submit input posts the form. It sits outside UPDpanel and no trigger links the two
            ' here, so a click causes a full postback; it starts hidden by CSS and absolutely
            ' positioned.
            Dim button As New HtmlInputSubmit()
            Me.btnCloseImgUpload = button
            CType(button, IAttributeAccessor).SetAttribute("type", "submit")
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.ID = "btnCloseImgUpload"
            button.Value = "Back"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none; right: 3%; position: absolute; margin-top: 6px")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' All server controls that post back live inside this single server form;
            ' divPatientTitle is built outside it.
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim updatePanel As UpdatePanel
            Dim closeButton As HtmlInputSubmit
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            ' Added before the UpdatePanel, because the panel looks up the ScriptManager during
            ' its own initialisation and fails if it does not come earlier in the tree.
            scriptManager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            ' Slice 2825 for 5 characters, which ends at 2830 where the last slice, added in
            ' __BuildControlTree, begins.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2825, 5, True))
            updatePanel = __BuildControlUPDpanel()
            parser.AddParsedSubObject(updatePanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "            </div>" & vbCrLf & "    "))
            closeButton = __BuildControlbtnCloseImgUpload()
            parser.AddParsedSubObject(closeButton)
            ' The two iframes are plain markup, not server controls, so only client script can
            ' reach them by id; both start hidden.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <iframe id=""divPhotoCapture"" style=""padding: 0px 0px 0px 0px; display: none;""></iframe>" & vbCrLf & "    <iframe id=""dvprint"" style=""width: 700px; height: 600px; border: 0px; display: none"">" & vbCrLf & "        </iframe>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As bloodbank_bloodbankinfoforns_aspx)
            ' InitializeCulture runs before any control is created, so the CurrentCulture used by
            ' the data-binding conversions already reflects the page's culture settings.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim titleDiv As HtmlGenericControl
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The doctype and html opening tag are static text written ahead of the head control.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            ' Last static slice, 12 characters from offset 2830, ending at 2842, between the head
            ' and the title div.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2830, 12, True))
            titleDiv = __BuildControldivPatientTitle()
            parser.AddParsedSubObject(titleDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            ' Closes the document; the page tree ends with the form, so nothing server-side
            ' renders after it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput turns on request validation, so Form, QueryString and Cookies values
            ' are checked when first read and potentially dangerous content raises an
            ' HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' A constant, so every instance of this page type reports the same value; the page
            ' framework uses it when writing and checking view state.
            Return 1993092144
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
