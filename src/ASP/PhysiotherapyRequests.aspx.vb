Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Page class for the physiotherapy request list. The search criteria sit in UpdatePanel1 and
    ''' the results grid sits in updTable, all inside one form with one ScriptManager. Each builder
    ''' assigns the base-class field it creates (ScriptManager1, DrpType, grdPendingList and the
    ''' rest), so the inherited page code can reach those controls.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class physiotherapy_physiotherapyrequests_aspx
        Inherits Global.Physiotherapy_PhysiotherapyRequests
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' These are shared fields. The string resource and the dependency list are read once per
        ''' application domain and then reused by every instance of the page.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page text that is read once per application domain. FrameworkInitialize hands
        ''' it to SetStringResourcePointer on every instance. Each CreateResourceBasedLiteralControl
        ''' call on this page then cuts its static markup out of it by start offset and length.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped form of the two-path dependency array built in the constructor.
        ''' FrameworkInitialize passes it to AddWrappedFileDependencies on every instance, so all
        ''' instances report the same two files.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' A new instance serves each request, so this constructor runs on every request. Only the
        ''' first instance in the application domain fills the shared fields. Later instances skip
        ''' the block and only set the path and the timeout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' The base constructor runs first, so the inherited page class finishes its own setup
            ' before this class sets the virtual path or touches the shared fields.
            MyBase.New()
            ' The virtual path places this page in the ~/Physiotherapy/ folder. Relative URLs that
            ' page controls resolve, such as the "../img" and "../css" paths used below, are taken
            ' from that folder, so they point one level up.
            Me.AppRelativeVirtualPath = "~/Physiotherapy/PhysiotherapyRequests.aspx"
            ' The flag is set only at the end of the block, after both shared fields have been
            ' assigned. Within one thread, an instance that sees the flag as True therefore always
            ' finds both fields already filled.
            If Not __initialized Then
                ' ReadStringResource returns the page's static text block. The offsets later
                ' passed to CreateResourceBasedLiteralControl index into this block, so the ranges
                ' and the block have to stay in step.
                __stringResource = Me.ReadStringResource()
                ' The upper bound is 1, so the array holds two paths, at indexes 0 and 1.
                Dim dependencies(1) As String
                ' Index 0 is the same virtual path that was assigned to AppRelativeVirtualPath
                ' above. Index 1 is the code file that declares the inherited base class.
                dependencies(0) = "~/Physiotherapy/PhysiotherapyRequests.aspx"
                dependencies(1) = "~/Physiotherapy/PhysiotherapyRequests.aspx.vb"
                ' A change to either the markup file or the code file invalidates the built page.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' The value is in seconds: 30,000,000 / 86,400 is about 347 days. ScriptTimeout is
            ' applied only when debug compilation is off.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops ASP.NET from wiring Page_Load-style methods by their names. Page
        ''' event handlers have to be attached explicitly with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title is created with no text. Because the head is a server control, page code can
        ''' fill this element at run time through Page.Title.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' HtmlTitle is returned without an ID, so page code reaches it only through the head,
            ' not through a field of its own.
            Dim title As New HtmlTitle()
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            ' The four HtmlLink builders after this one follow the same shape: a new link, an href
            ' relative to the page folder, and rel and type written as plain attributes.
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            ' HtmlLink has no Rel or Type property, so these go through IAttributeAccessor and are
            ' rendered exactly as given.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            ' This link sets only rel, with no type attribute, unlike the other four links.
            ' Browsers treat a stylesheet link without a type as text/css.
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery-DT-pagination.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            ' Once this head is in the tree it becomes Page.Header. Page code and controls can
            ' then add styles or links to it at run time, and they land after the children added
            ' here.
            Dim headControl As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim link1, link2, link3, link4, link5 As HtmlLink
            ' AddParsedSubObject appends each child in call order. The head therefore renders
            ' title, four links, the first resource literal, link5 and the second resource
            ' literal, in exactly that sequence.
            Dim parser As IParserAccessor = headControl
            ' Stylesheets are added in this order. When rules have equal specificity, later sheets
            ' win over earlier ones, and link5 comes after the resource literal.
            parser.AddParsedSubObject(title)
            ' Each link comes from its own builder method and is added right after it is built.
            ' Moving one call changes the order the sheets load in and which rules win.
            link1 = __BuildControl__control4()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control5()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control6()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control7()
            parser.AddParsedSubObject(link4)
            ' This reads offset 0, length 437 from the shared string resource. The ranges used on
            ' this page follow each other in document order: 0+437=437, 437+13630=14067,
            ' 14067+411=14478, and so on up to 16212+286=16498. Changing one range's length shifts
            ' the start of every range after it.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 437, True))
            ' link5 is the only link placed after a resource literal. Its position relative to
            ' that literal's text is fixed by this order.
            link5 = __BuildControl__control8()
            parser.AddParsedSubObject(link5)
            ' This range runs from 437 for 13630 characters and is the last child of the head. It
            ' renders after link5 and just before the closing head tag.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(437, 13630, True))
            Return headControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' The ScriptManager is added to the form before the UpdateProgress and both
            ' UpdatePanels, because those controls need it to exist earlier in the page.
            Dim manager As New ScriptManager()
            ' Assigning the inherited field gives the code in the base class a typed reference to
            ' the manager. The assignment happens before the ID is set, and nothing reads it in
            ' between.
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            ' The container passed in is the one UpdateProgress creates when it instantiates its
            ' ProgressTemplate. The literal below becomes that container's only child.
            Dim parser As IParserAccessor = __ctrl
            ' This template is what divLoadMessage shows while an asynchronous postback is
            ' running.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16) & "<div class=""divLoadStatus"">" & vbCrLf & Space(20) & "Processing.. Please Wait...</div>" & vbCrLf & Space(12)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            ' No AssociatedUpdatePanelID is set, so this message appears during any asynchronous
            ' postback, whether it comes from UpdatePanel1 or from updTable.
            Dim progress As New UpdateProgress()
            divLoadMessage = progress
            ' CompiledTemplateBuilder wraps the method as an ITemplate. Each call to InstantiateIn
            ' runs __BuildControl__control9 against a fresh container, so the message markup is
            ' rebuilt rather than shared.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan1() As HtmlGenericControl
            ' Each of the six label spans in the search row is built the same way. Only the field
            ' it fills, its ID and its text differ, and Span4 additionally has a style that starts
            ' with a line break.
            Dim label As New HtmlGenericControl("span")
            Span1 = label
            ' TemplateControl ties the span to this page, so URL resolution and data-binding
            ' lookups on it go through this page instance.
            label.TemplateControl = Me
            label.ID = "Span1"
            ' The class attribute is set to an empty string, so it renders as class="" rather than
            ' being left out.
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = label
            ' The label text is a child literal. Setting InnerText or InnerHtml from page code
            ' replaces that child rather than adding to it.
            parser.AddParsedSubObject(New LiteralControl("Type"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As ListItem
            Dim item As New ListItem()
            ' The posted and selected value is the one-letter code, while the user sees the Text.
            ' Page code comparing SelectedValue should use "A", "I" or "O", not "ALL", "IP" or
            ' "OP".
            item.Value = "A"
            item.Text = "ALL"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As ListItem
            Dim item As New ListItem()
            item.Value = "I"
            item.Text = "IP"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As ListItem
            Dim item As New ListItem()
            item.Value = "O"
            item.Text = "OP"
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
            Dim allItem As ListItem = __BuildControl__control12()
            ' ALL is added first. A DropDownList with items and no explicit selection reports
            ' index 0 as selected, so "A" is what page code reads until the user or page code
            ' picks another entry.
            __ctrl.Add(allItem)
            Dim ipItem As ListItem = __BuildControl__control13()
            __ctrl.Add(ipItem)
            Dim opItem As ListItem = __BuildControl__control14()
            __ctrl.Add(opItem)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlDrpType() As DropDownList
            Dim list As New DropDownList()
            ' DrpType is assigned only when this method runs, which happens when UpdatePanel1
            ' instantiates its content template. It is not assigned by __BuildControlTree
            ' directly. The same holds for every search control and hidden field in that template.
            DrpType = list
            list.TemplateControl = Me
            ' The skin is applied before the declared properties below are set. Any value set here
            ' overrides the same property from a style sheet theme skin.
            list.ApplyStyleSheetSkin(Me)
            CType(list, IAttributeAccessor).SetAttribute("Style", "width:95%;")
            ' Tab order runs from 1 to 9: type, name, patient ID, date from, date to, doctor,
            ' physiotherapist, Search, Clear. Keep this sequence intact when inserting a field.
            list.TabIndex = 1S
            list.ID = "DrpType"
            ' The three items are added after the ID is set. Because the list is filled at
            ' construction, the options exist on every request before view state is loaded.
            __BuildControl__control11(list.Items)
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan2() As HtmlGenericControl
            Dim label As New HtmlGenericControl("span")
            Span2 = label
            label.TemplateControl = Me
            label.ID = "Span2"
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Patient Name"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPtName() As HtmlInputText
            ' The search text boxes are HtmlInputText server controls. On postback each one reads
            ' its value back from the posted form under its own name.
            Dim input As New HtmlInputText()
            txtPtName = input
            input.TemplateControl = Me
            input.ID = "txtPtName"
            CType(input, IAttributeAccessor).SetAttribute("class", "TXTINSURANCE")
            ' maxlength is enforced only by the browser. The control does not limit the posted
            ' value, so server code receives whatever is sent.
            input.MaxLength = 25
            ' HtmlInputText has no TabIndex property, so tabindex is written as a raw attribute
            ' string. That is why this value is "2" as text while DrpType uses the number 1S.
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "2")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' autocomplete="off" asks the browser not to offer earlier entries for this box.
            ' txtPtNo and txtDoctor set the same attribute.
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan7() As HtmlGenericControl
            Dim label As New HtmlGenericControl("span")
            Span7 = label
            label.TemplateControl = Me
            label.ID = "Span7"
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Patient ID"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtPtNo() As HtmlInputText
            Dim input As New HtmlInputText()
            txtPtNo = input
            input.TemplateControl = Me
            input.ID = "txtPtNo"
            CType(input, IAttributeAccessor).SetAttribute("class", "txtPtNo")
            ' The patient ID box allows up to 15 characters in the browser, against 25 for the
            ' patient name. Like the name box, this is not checked on the server.
            input.MaxLength = 15
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "3")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan6() As HtmlGenericControl
            Dim label As New HtmlGenericControl("span")
            Span6 = label
            label.TemplateControl = Me
            label.ID = "Span6"
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Schedule Date From"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFdate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFdate = input
            input.TemplateControl = Me
            input.ID = "txtFdate"
            ' Unlike the other text inputs, the date boxes set no autocomplete attribute, so the
            ' browser may offer earlier entries in them.
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "4")
            CType(input, IAttributeAccessor).SetAttribute("class", "txtFdate")
            input.Name = "name0"
            ' The style value starts with a line break and 52 spaces. Browsers ignore leading
            ' whitespace in a style attribute, so the rule applied is just width: 90%.
            CType(input, IAttributeAccessor).SetAttribute("style", vbCrLf & Space(52) & "width: 90%;")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            ' The value starts empty on each new instance. On postback the posted text replaces
            ' it, so only a first request renders the box empty.
            input.Value = ""
            ' The placeholder is only a hint. Nothing in this control checks the format that is
            ' typed.
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan4() As HtmlGenericControl
            Dim label As New HtmlGenericControl("span")
            Span4 = label
            label.TemplateControl = Me
            label.ID = "Span4"
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", vbCrLf & Space(52) & "cursor: default;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Schedule Date To"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtTdate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtTdate = input
            input.TemplateControl = Me
            input.ID = "txtTdate"
            ' The class value has a leading space. Class names are separated by whitespace, so
            ' this renders as the single class TDATE. Note that the from-date box uses the class
            ' txtFdate, so the two boxes do not share a class.
            CType(input, IAttributeAccessor).SetAttribute("class", " TDATE")
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "5")
            input.Name = "name1"
            CType(input, IAttributeAccessor).SetAttribute("style", vbCrLf & Space(52) & "width: 90%;")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.Value = ""
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSpan5() As HtmlGenericControl
            Dim label As New HtmlGenericControl("span")
            Span5 = label
            label.TemplateControl = Me
            label.ID = "Span5"
            CType(label, IAttributeAccessor).SetAttribute("class", "")
            CType(label, IAttributeAccessor).SetAttribute("style", "cursor: default;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Requested Doctor"))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDoctor() As HtmlInputText
            Dim input As New HtmlInputText()
            txtDoctor = input
            input.TemplateControl = Me
            input.ID = "txtDoctor"
            ' txtDoctor carries the same TXTINSURANCE class as txtPtName. A selector or script
            ' aimed at that class reaches both boxes.
            CType(input, IAttributeAccessor).SetAttribute("class", "TXTINSURANCE")
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(input, IAttributeAccessor).SetAttribute("tabindex", "6")
            CType(input, IAttributeAccessor).SetAttribute("style", "width: 90%")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDrpPhyDoctor() As DropDownList
            Dim list As New DropDownList()
            DrpPhyDoctor = list
            list.TemplateControl = Me
            list.ApplyStyleSheetSkin(Me)
            ' The width is 20.5 percent of the containing cell and is rendered as an inline style.
            ' DrpType instead sets its width through a raw Style attribute.
            list.Width = New Unit(20.5, UnitType.Percentage)
            list.TabIndex = 7S
            list.ID = "DrpPhyDoctor"
            Return list
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            btnSearch = button
            button.TemplateControl = Me
            button.ID = "btnSearch"
            ' accesskey "r" matches the "[Alt+R]" in the caption below. btnClear pairs "c" with
            ' "[Alt+C]" the same way.
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "r")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "8")
            ' type=button does not submit the form by itself. The "[Alt+R]" label relies on
            ' accesskey r, and the modifier keys for it vary by browser.
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            ' For an input button, Value is the caption shown on the button. It is also what the
            ' browser would post if the button ever submitted the form.
            button.Value = "Search[Alt+R]"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px; top:8px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlInputButton
            Dim button As New HtmlInputButton()
            ' btnClear mirrors btnSearch: it has no server-side click wiring here, a
            ' non-submitting type, tabindex 9 and the same NewButton class.
            btnClear = button
            button.TemplateControl = Me
            button.ID = "btnClear"
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "c")
            CType(button, IAttributeAccessor).SetAttribute("tabindex", "9")
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.Value = "Clear[Alt+C]"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px; top:9px;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnSearchMode() As HtmlInputHidden
            ' hdnSearchMode is created with no value, so it holds an empty string until client
            ' script or page code sets one.
            Dim hidden As New HtmlInputHidden()
            hdnSearchMode = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The class gives client script a handle on this field. As a server control, its value
            ' comes back through the posted form on both full and partial postbacks.
            CType(hidden, IAttributeAccessor).SetAttribute("class", "HDNSEARCHMODE")
            hidden.ID = "hdnSearchMode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidHeight() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            ' hidHeight has no class attribute, unlike hdnSearchMode. Client script can reach it
            ' only through its rendered ID.
            hidHeight = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidHeight"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            ' This method fills UpdatePanel1's content. It alternates resource ranges and inline
            ' literals, which hold the table cell markup, with the label and input controls, so
            ' the controls render in the table cells those literals open.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14067, 411, True))
            Dim typeLabel As HtmlGenericControl = __BuildControlSpan1()
            parser.AddParsedSubObject(typeLabel)
            ' Each inline literal closes the current cell and opens the next one with a percentage
            ' width. Moving a control call without its neighbouring literals breaks the table
            ' structure.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 12%"" >" & vbCrLf & Space(52)))
            Dim typeList As DropDownList = __BuildControlDrpType()
            parser.AddParsedSubObject(typeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 7%"">" & vbCrLf & Space(48)))
            Dim nameLabel As HtmlGenericControl = __BuildControlSpan2()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(46) & vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 12%"">" & vbCrLf & Space(50)))
            Dim nameText As HtmlInputText = __BuildControltxtPtName()
            parser.AddParsedSubObject(nameText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 7%"">" & vbCrLf & Space(48)))
            Dim idLabel As HtmlGenericControl = __BuildControlSpan7()
            parser.AddParsedSubObject(idLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(46) & vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 12%"">" & vbCrLf & Space(50)))
            Dim idText As HtmlInputText = __BuildControltxtPtNo()
            parser.AddParsedSubObject(idText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 12%;"">" & vbCrLf & Space(48)))
            Dim fromLabel As HtmlGenericControl = __BuildControlSpan6()
            parser.AddParsedSubObject(fromLabel)
            ' The range 14478 for 317 follows 14067+411 and sits between the From label and the
            ' From date box.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14478, 317, True))
            Dim fromText As HtmlInputText = __BuildControltxtFdate()
            parser.AddParsedSubObject(fromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 7%"">" & vbCrLf & Space(51)))
            Dim toLabel As HtmlGenericControl = __BuildControlSpan4()
            parser.AddParsedSubObject(toLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 12%"">" & vbCrLf & Space(51)))
            Dim toText As HtmlInputText = __BuildControltxtTdate()
            parser.AddParsedSubObject(toText)
            ' The range 14795 for 328 (14478+317) renders between the To date box and the
            ' Requested Doctor label.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14795, 328, True))
            Dim doctorLabel As HtmlGenericControl = __BuildControlSpan5()
            parser.AddParsedSubObject(doctorLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(57) & vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 10%;"" >" & vbCrLf & Space(47)))
            Dim doctorText As HtmlInputText = __BuildControltxtDoctor()
            parser.AddParsedSubObject(doctorText)
            ' The range 15123 for 467 (14795+328) renders between the doctor text box and the
            ' physiotherapist drop-down.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15123, 467, True))
            Dim physioList As DropDownList = __BuildControlDrpPhyDoctor()
            parser.AddParsedSubObject(physioList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 10%; top:3px;"" >" & vbCrLf & Space(54)))
            Dim searchButton As HtmlInputButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44) & "</td>" & vbCrLf & Space(44) & "<td style=""width: 10%;top:3px;"">" & vbCrLf & Space(53)))
            Dim clearButton As HtmlInputButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(48)))
            Dim modeHidden As HtmlInputHidden = __BuildControlhdnSearchMode()
            parser.AddParsedSubObject(modeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(51)))
            Dim heightHidden As HtmlInputHidden = __BuildControlhidHeight()
            parser.AddParsedSubObject(heightHidden)
            ' The closing range 15590 for 275 (15123+467) ends UpdatePanel1's content. The next
            ' range, 15865, is used by SearchListDiv.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15590, 275, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            ' UpdateMode is left at its default of Always, so this panel re-renders on every
            ' asynchronous postback, including postbacks started from inside updTable.
            Dim panel As New UpdatePanel()
            ' The panel is created and stored in the inherited field before its template is
            ' attached. Page code can therefore reach UpdatePanel1 even when it only needs the
            ' panel and not its contents.
            UpdatePanel1 = panel
            ' The content template is __BuildControl__control10. Every search field and both
            ' hidden search fields are created inside it, so they exist only once the panel has
            ' instantiated its template.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            panel.ID = "UpdatePanel1"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAppSearch() As HtmlGenericControl
            ' AppSearch is a server-side div whose only server child is UpdatePanel1, with
            ' whitespace literals on either side.
            Dim searchDiv As New HtmlGenericControl("div")
            AppSearch = searchDiv
            searchDiv.ID = "AppSearch"
            CType(searchDiv, IAttributeAccessor).SetAttribute("style", "width:100%;")
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = searchDiv
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(20)))
            ' UpdatePanel1 is built here, in the middle of AppSearch's children, so the panel's
            ' output sits inside the AppSearch div.
            panel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16)))
            Return searchDiv
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            ' This method is the empty-data template for grdPendingList. The grid instantiates it
            ' only when the bound data source yields no rows.
            Dim parser As IParserAccessor = __ctrl
            ' This is rendered in place of rows when the bound data has zero rows.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div align=""center"">No records found.</div>" & vbCrLf & "    "))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control17(ByVal __ctrl As TableItemStyle)
            ' Data rows are 30px high, alternating rows are also 30px, and the header row is 28px.
            __ctrl.Height = New Unit(30.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control18(ByVal __ctrl As TableItemStyle)
            ' AlternatingRowStyle keeps the same 30-pixel height as RowStyle, so alternating rows
            ' differ from normal rows only through skin or CSS, not height.
            __ctrl.Height = New Unit(30.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control19(ByVal __ctrl As TableItemStyle)
            __ctrl.Height = New Unit(28.0, UnitType.Pixel)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control20(ByVal __ctrl As PagerSettings)
            ' NumericFirstLast shows numbered page links plus First and Last. The Next and Prev
            ' texts are only used by the NextPrevious modes.
            __ctrl.Mode = PagerButtons.NumericFirstLast
            ' With NumericFirstLast, the Next and Prev. texts set here have no visible effect.
            ' They take effect if the mode is changed to NextPrevious or NextPreviousFirstLast.
            __ctrl.FirstPageText = "First"
            __ctrl.NextPageText = "Next"
            __ctrl.PreviousPageText = "Prev."
            __ctrl.LastPageText = "Last"
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control21(ByVal __ctrl As TableItemStyle)
            ' The pgr class lands on the pager row. The pager stylesheet linked in the head can
            ' style the page links through it.
            __ctrl.CssClass = "pgr"
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DataBoundLiteralControl
            ' Holds two static strings around one bound string. It renders static 0, then bound 0,
            ' then static 1.
            Dim literal As New DataBoundLiteralControl(2, 1)
            ' Every row-bound literal and hidden field in the grid follows this pattern: build the
            ' control, set TemplateControl and static text, and attach a DataBinding handler that
            ' reads one column from the row's DataItem.
            literal.TemplateControl = Me
            ' Static string 0 renders before the bound value and static string 1 after it. Both
            ' are only whitespace, so the cell shows just the Slno text.
            literal.SetStaticString(0, Space(44) & vbCrLf & Space(44))
            literal.SetStaticString(1, Space(44) & vbCrLf & Space(40))
            ' The handler runs when the row containing this literal is data-bound, which happens
            ' once per row during the grid's DataBind.
            AddHandler literal.DataBinding, AddressOf __DataBind__control25
            Return literal
        End Function

        ''' <summary>
        ''' BindingContainer is the GridViewRow, which implements IDataItemContainer, so DataItem is
        ''' the source object for the current row. When the grid is bound to a DataTable or
        ''' DataView, that object is a DataRowView and item("Slno") reads the column by name.
        ''' </summary>
        Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' Slno comes from the data, not from the row's position. The serial number shown
            ' therefore depends on what the source supplies, and paging does not renumber it.
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' The lookup on DataItem is late-bound, so a misspelled column fails when the row
            ' binds, not at compile time. Convert.ToString turns DBNull into an empty string,
            ' which renders a blank cell.
            target.SetDataBoundString(0, Convert.ToString(item("Slno"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control25()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As TemplateField
            Dim field As New TemplateField()
            ' No extraction delegate is given, so this template binds one way only. No values are
            ' read back out of the row.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24), Nothing)
            ' Sl# is column index 0. The copy column, index 9, is the only one of the ten with no
            ' header text.
            field.HeaderText = "Sl#"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            ' The Patient ID cell renders this literal first and then the two hidden fields, so
            ' the visible ID is followed by hidPTNO and hidDuplicate in the same cell.
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(44))
            AddHandler literal.DataBinding, AddressOf __DataBind__control28
            Return literal
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' PT_NO is read twice per row: here for display and again in __DataBinding__control29
            ' for the hidPTNO hidden field. A rename of the column has to change both places.
            target.SetDataBoundString(0, Convert.ToString(item("PT_NO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' One of these exists in every row. The GridViewRow is the naming container, so locate
            ' it with the row's FindControl("hidPTNO").
            hidden.ID = "hidPTNO"
            ' The hidden field has no value until its row is bound. It is filled only by this
            ' DataBinding handler.
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control29
            Return hidden
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' On a postback without a rebind, the row controls are rebuilt from view state, and
            ' this value comes back from the posted form rather than from a new bind.
            target.Value = Convert.ToString(item("PT_NO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            ' hidDuplicate is built like hidPTNO. Its row-scoped ID makes it reachable through the
            ' row's FindControl("hidDuplicate").
            hidden.ID = "hidDuplicate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control30
            Return hidden
        End Function

        Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' A DBNull Duplicate value becomes an empty string here.
            target.Value = Convert.ToString(item("Duplicate"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control28()
            Dim ptNoHidden, duplicateHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            ' The child order is literal, hidPTNO, whitespace, hidDuplicate, whitespace. Client
            ' script that walks the cell's children depends on this order.
            parser.AddParsedSubObject(literal)
            ptNoHidden = __BuildControl__control29()
            parser.AddParsedSubObject(ptNoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            duplicateHidden = __BuildControl__control30()
            parser.AddParsedSubObject(duplicateHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As TemplateField
            Dim field As New TemplateField()
            ' The TemplateField uses __BuildControl__control27 for each data row. It has no header
            ' or footer templates, so the header cell shows only HeaderText.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27), Nothing)
            field.HeaderText = "Patient ID"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control33() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(40))
            AddHandler literal.DataBinding, AddressOf __DataBind__control33
            Return literal
        End Function

        Public Sub __DataBind__control33(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' PTC_PTNAME also feeds the copy button's data-Name attribute in
            ' __DataBinding__control56. The same column is read twice per row.
            target.SetDataBoundString(0, Convert.ToString(item("PTC_PTNAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control32(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control33()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control32), Nothing)
            field.HeaderText = "Patient Name"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control36() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(40))
            AddHandler literal.DataBinding, AddressOf __DataBind__control36
            Return literal
        End Function

        Public Sub __DataBind__control36(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' PAT_TYPE is compared with "I" through a late-bound Object comparison. The result of
            ' IIf is already a String, so the CurrentCulture argument has no effect on the output
            ' here.
            Dim item As Object = container.DataItem
            ' IIf evaluates both branches. Only an exact "I" renders as IP; every other code
            ' renders as OP, which matches the I/O values in DrpType.
            target.SetDataBoundString(0, Convert.ToString(IIf(item("PAT_TYPE") = "I", "IP", "OP"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control35(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control36()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control34() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control35), Nothing)
            field.HeaderText = "IP/OP"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control39() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(44))
            AddHandler literal.DataBinding, AddressOf __DataBind__control39
            Return literal
        End Function

        Public Sub __DataBind__control39(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' REQDOCTOR is passed to StrConv without a DBNull check, unlike PHYSIODOCTOR in
            ' __DataBind__control46. This column therefore has to hold text for every row.
            Dim item As Object = container.DataItem
            ' ProperCase capitalises the first letter of each word and lowercases the rest, so
            ' "ABC DEF" becomes "Abc Def".
            target.SetDataBoundString(0, Convert.ToString(StrConv(item("REQDOCTOR"), VbStrConv.ProperCase), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidReqDocCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control40
            Return hidden
        End Function

        Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' DO_CODE goes into hidReqDocCode in the Requested Doctor cell. The visible name and
            ' the code sit side by side for each row.
            target.Value = Convert.ToString(item("DO_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control38(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control39()
            Dim docCodeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            ' The literal with the doctor name is added before the hidden code field, so the name
            ' renders first in the cell.
            docCodeHidden = __BuildControl__control40()
            parser.AddParsedSubObject(docCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control37() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control38), Nothing)
            field.HeaderText = "Requested Doctor"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control43() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(40))
            AddHandler literal.DataBinding, AddressOf __DataBind__control43
            Return literal
        End Function

        Public Sub __DataBind__control43(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' In the format string, MM means month; lowercase mm would mean minutes. Left(s, 10)
            ' returns s unchanged when s has 10 or fewer characters.
            Dim item As Object = container.DataItem
            ' "dd/MM/yyyy" produces exactly 10 characters, so Left(..., 10) leaves a formatted
            ' date unchanged. The "/" is replaced by the current culture's date separator, so a
            ' culture that uses "-" renders dd-MM-yyyy.
            target.SetDataBoundString(0, Convert.ToString(Left(Format(item("PHY_REQDATE"), "dd/MM/yyyy"), 10), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control42(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control43()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control41() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control42), Nothing)
            field.HeaderText = "Requested Date"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control46() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(44))
            AddHandler literal.DataBinding, AddressOf __DataBind__control46
            Return literal
        End Function

        Public Sub __DataBind__control46(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' physioDoctor is always assigned by one branch of the If below, so the cell text is
            ' either the proper-cased name or an empty string.
            Dim physioDoctor As String
            ' StrConv needs a string, so a DBNull physiotherapist renders as an empty cell instead
            ' of failing the row bind.
            If Not IsDBNull(item("PHYSIODOCTOR")) Then
                ' Example: a value of "JOHN SMITH" renders as "John Smith", because each word is
                ' capitalised and the rest lowercased.
                physioDoctor = StrConv(item("PHYSIODOCTOR"), VbStrConv.ProperCase)
            Else
                physioDoctor = ""
            End If
            target.SetDataBoundString(0, Convert.ToString(physioDoctor, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control47() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidPhyDocCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control47
            Return hidden
        End Function

        Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' A row with no physiotherapist code posts an empty string here.
            target.Value = Convert.ToString(item("PHYSIO_DOCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control45(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control46()
            Dim phyCodeHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
            ' hidPhyDocCode follows the visible physiotherapist name in the same cell. It holds
            ' PHYSIO_DOCODE, which is a different column from the PHYSIOCODE used by the copy
            ' button.
            phyCodeHidden = __BuildControl__control47()
            parser.AddParsedSubObject(phyCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control44() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control45), Nothing)
            field.HeaderText = "Physiotherapist"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control50() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(40))
            AddHandler literal.DataBinding, AddressOf __DataBind__control50
            Return literal
        End Function

        Public Sub __DataBind__control50(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            ' PENDDAYS is shown as it comes from the data. Nothing here computes it from the
            ' request date.
            Dim item As Object = container.DataItem
            ' The number is formatted with the current culture.
            target.SetDataBoundString(0, Convert.ToString(item("PENDDAYS"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control49(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control50()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control48() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control49), Nothing)
            field.HeaderText = "Pending Days"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control53() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & Space(44))
            literal.SetStaticString(1, vbCrLf & Space(40))
            AddHandler literal.DataBinding, AddressOf __DataBind__control53
            Return literal
        End Function

        Public Sub __DataBind__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' PDC_DESC is shown in the Procedure column at index 8. The copy button in the next
            ' column carries the Pd_Code value as data-Pdcode.
            target.SetDataBoundString(0, Convert.ToString(item("PDC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control52(ByVal __ctrl As Control)
            Dim literal As DataBoundLiteralControl = __BuildControl__control53()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(literal)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control51() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control52), Nothing)
            field.HeaderText = "Procedure"
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control56() As ImageButton
            Dim button As New ImageButton()
            button.TemplateControl = Me
            button.ApplyStyleSheetSkin(Me)
            ' The two classes are space-separated. Client script can select the copy buttons by
            ' BtnCopyLiat, while NewButton gives them the same button styling as Search and Clear.
            button.CssClass = "BtnCopyLiat NewButton"
            ' This same ID repeats in every row. The row naming container keeps the rendered IDs
            ' unique, so look the button up through the row, not the page.
            button.ID = "BtnAppoinment"
            ' Copy is not one of the GridView's built-in command names, so the grid takes no
            ' action of its own. It only raises RowCommand with this name for page code to handle.
            button.CommandName = "Copy"
            ' An ImageButton renders as an input of type image, which submits the form. Because it
            ' sits inside updTable, its click becomes an asynchronous postback of that panel.
            button.ImageUrl = "../img/Tool-copy.png"
            button.ToolTip = "Copy"
            AddHandler button.DataBinding, AddressOf __DataBinding__control56
            Return button
        End Function

        Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim container As IDataItemContainer = CType(target.BindingContainer, IDataItemContainer)
            Dim item As Object = container.DataItem
            ' The attribute names are rendered as written, but HTML treats them
            ' case-insensitively. Client script sees them as data-phycode, data-pdcode and
            ' data-name.
            CType(target, IAttributeAccessor).SetAttribute("data-PhyCode", Convert.ToString(item("PHYSIOCODE"), CultureInfo.CurrentCulture))
            ' Each attribute value is read from its own column. PHYSIOCODE, Pd_Code and PTC_PTNAME
            ' must all be present in the bound data or this row's bind fails.
            CType(target, IAttributeAccessor).SetAttribute("data-Pdcode", Convert.ToString(item("Pd_Code"), CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-Name", Convert.ToString(item("PTC_PTNAME"), CultureInfo.CurrentCulture))
            ' Clicking the button raises the grid's RowCommand with CommandName "Copy" and this
            ' PHYSIOCODE as the argument. The same code is also exposed as data-PhyCode for client
            ' script.
            target.CommandArgument = Convert.ToString(item("PHYSIOCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control55(ByVal __ctrl As Control)
            Dim button As ImageButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(44)))
            ' The button is the only control in the copy cell, with whitespace on either side.
            button = __BuildControl__control56()
            parser.AddParsedSubObject(button)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(40)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control54() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control55), Nothing)
            ' Only the header alignment is set. With no HeaderText, the header cell above the copy
            ' buttons is empty.
            field.HeaderStyle.HorizontalAlign = HorizontalAlign.Left
            Return field
        End Function

        ''' <summary>
        ''' The order of the columns fixes the cell indexes: 0 Sl#, 1 Patient ID, 2 Patient Name, 3
        ''' IP/OP, 4 Requested Doctor, 5 Requested Date, 6 Physiotherapist, 7 Pending Days, 8
        ''' Procedure, 9 copy button. Anything that reads Cells(n) depends on this order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As DataControlFieldCollection)
            Dim slNoField As TemplateField = __BuildControl__control23()
            __ctrl.Add(slNoField)
            Dim copyField As TemplateField
            ' Each column comes from its own builder and is added right away, so the Add order
            ' below is the column order.
            Dim patientIdField As TemplateField = __BuildControl__control26()
            __ctrl.Add(patientIdField)
            Dim patientNameField As TemplateField = __BuildControl__control31()
            __ctrl.Add(patientNameField)
            Dim patientTypeField As TemplateField = __BuildControl__control34()
            __ctrl.Add(patientTypeField)
            Dim requestedDoctorField As TemplateField = __BuildControl__control37()
            __ctrl.Add(requestedDoctorField)
            Dim requestedDateField As TemplateField = __BuildControl__control41()
            __ctrl.Add(requestedDateField)
            Dim physiotherapistField As TemplateField = __BuildControl__control44()
            __ctrl.Add(physiotherapistField)
            Dim pendingDaysField As TemplateField = __BuildControl__control48()
            __ctrl.Add(pendingDaysField)
            Dim procedureField As TemplateField = __BuildControl__control51()
            __ctrl.Add(procedureField)
            ' The copy column is declared earlier but added last, so it stays at index 9, after
            ' Procedure.
            copyField = __BuildControl__control54()
            __ctrl.Add(copyField)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlgrdPendingList() As GridView
            Dim grid As New GridView()
            ' The grid field is assigned when updTable instantiates its content template, as with
            ' the search controls in UpdatePanel1.
            grdPendingList = grid
            grid.TemplateControl = Me
            ' The skin is applied before the properties below are set, so the CssClass, border,
            ' spacing and paging values here override the same skin settings.
            grid.ApplyStyleSheetSkin(Me)
            ' Used when the bound data has zero rows. Because ShowHeaderWhenEmpty is set, the
            ' header row still renders above this template.
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16))
            grid.ID = "grdPendingList"
            ' CssClass holds two classes, CommonTable and GrdStyle, and the trailing spaces are
            ' ignored by the browser.
            grid.CssClass = "CommonTable GrdStyle  "
            grid.BorderStyle = BorderStyle.None
            ' With CellSpacing 0 and GridLines None, a GridView renders its table with
            ' border-collapse: collapse and no cell lines, so borders come from CSS only.
            grid.CellSpacing = 0
            grid.CellPadding = 0
            ' With paging on and no data source control, the page must handle PageIndexChanging
            ' and rebind. Otherwise the GridView throws when the user changes page.
            grid.AllowPaging = True
            ' Only the ten declared template columns render. The data must supply every column
            ' name that the bind handlers read.
            grid.AutoGenerateColumns = False
            ' With ShowHeaderWhenEmpty, an empty bind still renders the column headers, followed
            ' by the "No records found." row from __BuildControl__control16.
            grid.ShowHeaderWhenEmpty = True
            grid.GridLines = GridLines.None
            ' The 100 percent width is relative to the DivContentClaims div that wraps updTable.
            grid.Width = New Unit(100.0, UnitType.Percentage)
            __BuildControl__control17(grid.RowStyle)
            __BuildControl__control18(grid.AlternatingRowStyle)
            __BuildControl__control19(grid.HeaderStyle)
            ' PageSize is not set, so it stays at its default of 10. Binding 25 rows gives pages
            ' at indexes 0, 1 and 2 with 10, 10 and 5 rows. The pager shows links 1 to 3, drawn
            ' through these settings.
            __BuildControl__control20(grid.PagerSettings)
            __BuildControl__control21(grid.PagerStyle)
            ' Columns are added last, after all styles. They come from __BuildControl__control22,
            ' which also fixes their cell indexes.
            __BuildControl__control22(grid.Columns)
            Return grid
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidUserright() As HiddenField
            ' hidUserright is a HiddenField web control, unlike the HtmlInputHidden fields
            ' elsewhere on the page. Its value is kept in view state and raises ValueChanged when
            ' the posted value differs.
            Dim hidden As New HiddenField()
            hidUserright = hidden
            hidden.TemplateControl = Me
            hidden.ID = "hidUserright"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim grid As GridView
            Dim hidden As HiddenField
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28) & vbCrLf & Space(28)))
            ' The grid comes first in updTable's content, followed by hidUserright, so both are
            ' refreshed together by that panel.
            grid = __BuildControlgrdPendingList()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(28)))
            ' hidUserright sits inside updTable, so its value is rendered to the client again
            ' whenever that panel refreshes.
            hidden = __BuildControlhidUserright()
            parser.AddParsedSubObject(hidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(24)))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdTable() As UpdatePanel
            ' UpdateMode is the default, Always. This grid re-renders on every asynchronous
            ' postback, including postbacks from the search panel.
            Dim panel As New UpdatePanel()
            updTable = panel
            ' The content template is __BuildControl__control15, which creates grdPendingList and
            ' hidUserright when the panel instantiates it.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control15))
            panel.ID = "updTable"
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchListDiv() As HtmlGenericControl
            Dim listDiv As New HtmlGenericControl("div")
            ' SearchListDiv is a server div whose only child is the resource range 15865 for 347
            ' (15590+275).
            SearchListDiv = listDiv
            listDiv.ID = "SearchListDiv"
            ' The div is hidden on first render. Its 500px height takes effect only once script
            ' makes it visible.
            CType(listDiv, IAttributeAccessor).SetAttribute("style", "display: none; height: 500px;")
            Dim parser As IParserAccessor = listDiv
            ' This range sits between the SearchMode range at 15590 and the form range at 16212,
            ' so changing its length shifts only the form's range.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15865, 347, True))
            Return listDiv
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' The ScriptManager, the UpdateProgress and both UpdatePanels all sit inside this one
            ' server form. ASP.NET AJAX controls need a server form, and a page allows only one.
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim searchDiv As HtmlGenericControl
            Dim tablePanel As UpdatePanel
            Dim listDiv As HtmlGenericControl
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "        "))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            ' The page heading is plain static text in a literal, not a server control, so page
            ' code cannot change it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""TitleDisplay"">" & vbCrLf & "            Physiotherapy Requests</div>" & vbCrLf & "        "))
            progress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(progress)
            ' This is the last resource range: it starts at 16212 and runs for 286 characters,
            ' ending at 16498.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16212, 286, True))
            ' AppSearch comes after the UpdateProgress and the 16212 range, so the search row
            ' renders below the title and the loading message.
            searchDiv = __BuildControlAppSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16) & "<div id=""DivContentClaims"" style="" margin-top: 26px; "">" & vbCrLf & Space(20)))
            ' updTable is placed inside the static DivContentClaims div, so the results grid
            ' renders below the search row with the 26-pixel top margin.
            tablePanel = __BuildControlupdTable()
            parser.AddParsedSubObject(tablePanel)
            ' divMessage is plain markup inside a literal, not a server control. Only client
            ' script can show it or fill it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(16) & "</div>" & vbCrLf & Space(12) & "</div>" & vbCrLf & Space(12) & "<div id=""divMessage"" class=""divLoadStatus"" style=""display: none"">" & vbCrLf & Space(12) & "</div>" & vbCrLf & Space(12)))
            ' SearchListDiv is the last server control in the form, after updTable and divMessage.
            listDiv = __BuildControlSearchListDiv()
            parser.AddParsedSubObject(listDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & Space(13) & "</div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As physiotherapy_physiotherapyrequests_aspx)
            ' The culture is set before any control is created, so later CurrentCulture formatting
            ' in the row bindings follows it.
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The doctype written here sets the browser's rendering mode for all the stylesheets
            ' linked in the head.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            ' The head is built before the form, so Page.Header exists before any form control is
            ' created.
            headControl = __BuildControl__control2()
            parser.AddParsedSubObject(headControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            ' The form builder creates every server control in the body. Its fields, such as form1
            ' and ScriptManager1, are set during this call.
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first so the inherited page class can finish its own setup before
            ' the tree is built.
            MyBase.FrameworkInitialize()
            ' The resource pointer must be set before the tree is built. Every
            ' CreateResourceBasedLiteralControl call reads its text from this resource by offset
            ' and length.
            Me.SetStringResourcePointer(__stringResource, 0)
            ' The whole control tree is built here, once per instance, before the Init events of
            ' the page life cycle. The search and grid controls appear only when their panels
            ' instantiate their templates.
            __BuildControlTree(Me)
            ' The dependencies are added after the tree is built, so the page reports the two
            ' paths stored by the constructor.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' This turns on request validation. Reading Form, QueryString or Cookies that contain
            ' markup-like input then throws HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value identifies this page's control hierarchy and is mixed into view state
            ' validation. It has to change together with the control tree.
            Return -1576950424
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            ' The request goes straight to the base Page pipeline, which runs FrameworkInitialize
            ' and then the page life cycle.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
