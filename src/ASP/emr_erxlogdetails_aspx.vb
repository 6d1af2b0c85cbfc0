Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Page class that builds its entire control tree in code: a head with stylesheets and
    ''' session-fed script, and a form with a search panel, an error-log result repeater and two
    ''' hidden-field groups. The base class EMR_ErxLogDetails holds the fields the builders assign,
    ''' such as Head1, rptErx and Txtptno, so its code can reach each control by name.
    ''' </summary>
    Public Class emr_erxlogdetails_aspx
        Inherits Global.EMR_ErxLogDetails

        ''' <summary>
        ''' Shared by every instance in the application domain. The constructor sets it after the
        ''' first instance loads the string resource and dependency list, so later instances reuse
        ''' those shared values instead of rebuilding them.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Text blob that static markup chunks are read from by offset and length. It is loaded
        ''' once in the constructor and handed to each instance in FrameworkInitialize, which must
        ''' happen before any chunk is read.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped list of the two page source paths. Each instance attaches it in
        ''' FrameworkInitialize so that changes to either file are tracked.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Sets the app-relative path on every instance. The shared resource and dependency fields
        ''' are filled only while __initialized is still False.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/ErxLogDetails.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' VB array bounds are inclusive, so New String(1) gives two slots, indexes 0 and
                ' 1, one for each path below.
                Dim dependencies As String() = New String(1) {}
                dependencies(0) = "~/EMR/ErxLogDetails.aspx"
                dependencies(1) = "~/EMR/ErxLogDetails.aspx.vb"
                __fileDependencies = GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of page event methods such as Page_Load. Any
        ''' page handlers in the base class must therefore be attached explicitly, for example with
        ''' Handles clauses.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title text is added as a literal child control rather than through a Text property,
        ''' so it renders as the title's content.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Pending Procedure"))
            Return title
        End Function

        ''' <summary>
        ''' The href is relative to the page folder ~/EMR/, so the browser resolves "../css/..." to
        ''' the css folder at the application root. The same holds for the other links below.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' This link is added to the head last, at child index 5. __RenderHead1 writes it after the
        ''' first resource chunk, not alongside the other four links.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            DirectCast(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' The order of the AddParsedSubObject calls fixes the child indexes that __RenderHead1
        ''' relies on: 0 is the title, 1 to 4 are the first four stylesheet links, and 5 is the
        ''' date-time picker stylesheet.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Head1 = head
            head.ID = "Head1"
            Dim title As HtmlTitle = __BuildControl__control2()
            Dim link1, link2, link3, link4, link5 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control3()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control4()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control5()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control6()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control7()
            parser.AddParsedSubObject(link5)
            ' Replaces the head's default child-by-child rendering with __RenderHead1. That method
            ' interleaves the children with resource text and session values.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderHead1))
            Return head
        End Function

        ''' <summary>
        ''' Renders the head children by fixed index. Adding, removing or reordering a child in
        ''' __BuildControlHead1 shifts these indexes and renders the wrong element or fails with an
        ''' index error.
        ''' </summary>
        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            ' Arguments are offset then length into the string resource. The slices are contiguous
            ' across the page: 0 plus 699 gives 699, and 699 plus 5924 gives 6623. Every later
            ' slice likewise starts where the previous one ended, up to 14118 plus 508 in the
            ' form.
            Me.WriteUTF8ResourceString(__w, 0, 699, True)
            parameterContainer.Controls(5).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 699, 5924, True)
            ' The session values go straight into the output between resource chunks. The text
            ' written next begins with a closing quote and ends by opening the quoted MHCode
            ' value, so UserCode and HoCode each land inside a single-quoted script string. An
            ' absent session entry writes nothing, which leaves that string empty.
            __w.Write(Session("UserCode"))
            __w.Write("';" & vbCrLf & "                var MHCode = '")
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 6623, 3022, True)
        End Sub

        ''' <summary>
        ''' Built first inside the form. The UpdateProgress and both UpdatePanels after it depend on
        ''' a ScriptManager being present on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No associated panel ID is set, so this progress display appears during any async
        ''' postback on the page, from either update panel. Its template content is built by
        ''' __BuildControl__control8 only when the template is instantiated.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim progress As New UpdateProgress()
            divLoadMessage = progress
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control8))
            progress.ID = "divLoadMessage"
            Return progress
        End Function

        ''' <summary>
        ''' These hidden inputs sit outside both update panels. Their values are posted with every
        ''' postback, but a value changed on the server during an async postback does not reach the
        ''' browser, because only the refreshed panels are re-rendered.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnremarks() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnremarks = hidden
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnremarks"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnBmcSlno() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnBmcSlno = hidden
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnBmcSlno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPdCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdnPdCode = hidden
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPdCode"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdndocode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hdndocode = hidden
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdndocode"
            Return hidden
        End Function

        ''' <summary>
        ''' Patient ID box, limited to 10 characters in the browser. Each keypress runs the client
        ''' function ValidAlphabet, and when it returns false the returned value cancels that
        ''' keystroke.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtptno() As HtmlInputText
            Dim input As New HtmlInputText()
            Txtptno = input
            input.Name = "txtPatientID"
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "Txtptno"
            DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            input.MaxLength = 10
            DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "Patient ID")
            DirectCast(input, IAttributeAccessor).SetAttribute("class", "AppSearchText")
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%")
            DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "1")
            Return input
        End Function

        ''' <summary>
        ''' Patient name box with the same keypress filter and a 40-character browser limit. Tab
        ''' index 2 follows the patient ID box.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtPtname() As HtmlInputText
            Dim input As New HtmlInputText()
            TxtPtname = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtPtname"
            DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return ValidAlphabet(event);")
            input.MaxLength = 40
            DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "Patient Name")
            DirectCast(input, IAttributeAccessor).SetAttribute("class", "AppSearchText")
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width:80%")
            DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "2")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtDoctor() As HtmlInputText
            Dim input As New HtmlInputText()
            txtDoctor = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtDoctor"
            DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "Doctor")
            ' The uppercase transform in the style below changes only how the text looks. The
            ' posted value keeps the case the user typed, so any server-side match on the doctor
            ' must handle case itself.
            DirectCast(input, IAttributeAccessor).SetAttribute("class", "AppSearchText clsDictList ")
            input.MaxLength = 30
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%;text-transform: uppercase;")
            DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "3")
            Return input
        End Function

        ''' <summary>
        ''' Submit button with access key r, which matches the "Alt + R" in its label. Its ID and
        ''' ServerClick event are named by string in the first trigger on updPanel1, so renaming
        ''' either breaks that trigger.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlButton
            Dim button As New HtmlButton()
            btnSearch = button
            DirectCast(button, IAttributeAccessor).SetAttribute("type", "submit")
            button.ID = "btnSearch"
            DirectCast(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(button, IAttributeAccessor).SetAttribute("style", "float: left;margin-left:15px;height:30px;width:100px")
            DirectCast(button, IAttributeAccessor).SetAttribute("tabindex", "7")
            DirectCast(button, IAttributeAccessor).SetAttribute("accesskey", "r")
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Search[Alt + R]"))
            Return button
        End Function

        ''' <summary>
        ''' Declared as type button, so the browser does not submit the form on its own when it is
        ''' clicked. Its ID is referenced by the second trigger on updPanel1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClear() As HtmlButton
            Dim button As New HtmlButton()
            btnClear = button
            DirectCast(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnClear"
            DirectCast(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            DirectCast(button, IAttributeAccessor).SetAttribute("style", vbCrLf & "                        float: left;margin-left:15px;height:30px;width:90px")
            DirectCast(button, IAttributeAccessor).SetAttribute("tabindex", "8")
            Dim parser As IParserAccessor = button
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        Clear" & vbCrLf & "                    "))
            Return button
        End Function

        ''' <summary>
        ''' The 10-character limit fits a date typed in a two-digit day and month with a four-digit
        ''' year.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFromDate() As HtmlInputText
            Dim input As New HtmlInputText()
            txtFromDate = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtFromDate"
            input.MaxLength = 10
            DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "Consult Date From")
            DirectCast(input, IAttributeAccessor).SetAttribute("class", "AppSearchText")
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width:79%; margin-top: 3px;")
            DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "4")
            Return input
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTxtToDate() As HtmlInputText
            Dim input As New HtmlInputText()
            TxtToDate = input
            DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "TxtToDate"
            DirectCast(input, IAttributeAccessor).SetAttribute("placeholder", "Consult Date To")
            DirectCast(input, IAttributeAccessor).SetAttribute("class", "AppSearchText")
            input.MaxLength = 70
            DirectCast(input, IAttributeAccessor).SetAttribute("style", "width:57%; margin-top: 3px;")
            DirectCast(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "5")
            Return input
        End Function

        ''' <summary>
        ''' Search strip laid out as a two-row table. Row one holds patient ID (16%), name (30%) and
        ''' doctor (26%) plus a buttons cell spanning both rows. Row two starts with the from and to
        ''' dates, and the remaining row-two markup comes from the resource slice at 9645.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAppSearch() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            AppSearch = div
            ' Binding the div to this page lets controls inside it resolve against the page.
            div.TemplateControl = Me
            div.ID = "AppSearch"
            DirectCast(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            DirectCast(div, IAttributeAccessor).SetAttribute("style", "width: 99.9%; background-color: rgb(240,240,240); color: black; box-sizing: border-box; padding: 4px;margin-top:1px")
            Dim ptnoInput, ptNameInput, doctorInput As HtmlInputText
            Dim searchButton, clearButton As HtmlButton
            Dim fromDateInput, toDateInput As HtmlInputText
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <table style=""width:100%"">" & vbCrLf & "                <tr>" & vbCrLf & "               " & vbCrLf & "                <td style=""width:16%"">" & vbCrLf & "                    "))
            ptnoInput = __BuildControlTxtptno()
            parser.AddParsedSubObject(ptnoInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width:30%"">" & vbCrLf & "                    "))
            ptNameInput = __BuildControlTxtPtname()
            parser.AddParsedSubObject(ptNameInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td style=""width:26%"">" & vbCrLf & "                    "))
            doctorInput = __BuildControltxtDoctor()
            parser.AddParsedSubObject(doctorInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                               <td  rowspan=""2"">" & vbCrLf & "             " & vbCrLf & "                    "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            clearButton = __BuildControlbtnClear()
            parser.AddParsedSubObject(clearButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        <tr>" & vbCrLf & "                        <td style=""width:20%"">" & vbCrLf & "                         "))
            fromDateInput = __BuildControltxtFromDate()
            parser.AddParsedSubObject(fromDateInput)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        <td>" & vbCrLf & "                    "))
            toDateInput = __BuildControlTxtToDate()
            parser.AddParsedSubObject(toDateInput)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9645, 263, True))
            Return div
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel1. It runs when the panel instantiates its template and
        ''' wraps the search div in whitespace literals.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim searchDiv As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "           " & vbCrLf & "            "))
            searchDiv = __BuildControlAppSearch()
            parser.AddParsedSubObject(searchDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Conditional mode with no triggers of its own. The panel refreshes only when a postback
        ''' comes from a control inside it, such as the two search buttons, or when server code
        ''' calls Update on it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            UpdatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
            panel.ID = "UpdatePanel1"
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return panel
        End Function

        ''' <summary>
        ''' The repeater header is a single resource slice. It is written once before the first
        ''' item, even when there are no rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(9908, 2571, True))
        End Sub

        ''' <summary>
        ''' Built with two static strings and one data-bound string, rendered as static 0, bound 0,
        ''' static 1. This opens the row and first cell, writes the row number, and opens the second
        ''' cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                                        <tr class=""tr"">" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                ")
            literal.SetStaticString(1, vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control13
            Return literal
        End Function

        ''' <summary>
        ''' ItemIndex is zero-based, so the displayed number is one higher: the third item, at index
        ''' 2, shows "3". The number reflects position in the bound data, not any key from the row.
        ''' </summary>
        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim item As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(item.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblPtno"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control14
            Return lbl
        End Function

        ''' <summary>
        ''' DataItem is indexed late-bound by column name, so the bound rows must expose a column
        ''' with this name. Convert.ToString turns a DBNull value into an empty string, so a null
        ''' patient number shows as a blank label.
        ''' </summary>
        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("DLC_PTNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidDoctorCode"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control15
            Return hidden
        End Function

        ''' <summary>
        ''' Each item gets its own copy of this hidden input. The Repeater item is a naming
        ''' container, so the repeated ID still yields a distinct client name per row, and the
        ''' doctor code travels with the row without being displayed.
        ''' </summary>
        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            hidden.Value = Convert.ToString(dataItem("DLC_DOCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            hidden.ID = "hidVscSlno"
            DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
            Return hidden
        End Function

        ''' <summary>
        ''' Carries the row's DLC_VSCSLNO value in a second per-row hidden input, next to the doctor
        ''' code in the same cell.
        ''' </summary>
        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim hidden As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim item As RepeaterItem = CType(hidden.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            hidden.Value = Convert.ToString(dataItem("DLC_VSCSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "LblPtName"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control17
            Return lbl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("Ptc_PtName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblSex"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control18
            Return lbl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("Sex"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblAge"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control19
            Return lbl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("age"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblDoctor"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control20
            Return lbl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("Doc_Name"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblConsultDate"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control21
            Return lbl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            ' VB Format applies the pattern to the date value: two-digit day first, then two-digit
            ' month, then four-digit year. The "/" is the current culture's date separator, and
            ' the outer Convert.ToString returns that string unchanged.
            lbl.Text = Convert.ToString(Format(dataItem("DLD_VSDDATE"), "dd/MM/yyyy"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "Label1"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control22
            Return lbl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            ' hh gives a 12-hour clock, and tt adds the culture's AM or PM designator. Without tt,
            ' morning and evening times would look the same.
            lbl.Text = Convert.ToString(Format(dataItem("DLD_EDTDATE"), "dd/MM/yyyy hh:mm:ss tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As Label
            Dim lbl As New Label()
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            ' pre-wrap keeps line breaks and runs of spaces from the message text when it is
            ' displayed, while still wrapping long lines.
            DirectCast(lbl, IAttributeAccessor).SetAttribute("style", "white-space: pre-wrap;")
            lbl.ID = "LblDesc"
            AddHandler lbl.DataBinding, AddressOf __DataBinding__control23
            Return lbl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim lbl As Label = CType(sender, Label)
            Dim item As RepeaterItem = CType(lbl.BindingContainer, RepeaterItem)
            Dim dataItem As Object = item.DataItem
            lbl.Text = Convert.ToString(dataItem("DLC_MSG"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template producing one row of nine cells: row number, patient number (with the two
        ''' hidden codes), name, sex, age, doctor, consult date, edit date and message. The cell
        ''' order must follow the column order of the header resource text, or values appear under
        ''' the wrong headings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim rowLiteral As DataBoundLiteralControl = __BuildControl__control13()
            Dim editDateLabel, descLabel, ptnoLabel As Label
            Dim doctorCodeHidden, vscSlnoHidden As HtmlInputHidden
            Dim ptNameLabel, sexLabel, ageLabel, doctorLabel, consultDateLabel As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowLiteral)
            ptnoLabel = __BuildControl__control14()
            parser.AddParsedSubObject(ptnoLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            doctorCodeHidden = __BuildControl__control15()
            parser.AddParsedSubObject(doctorCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            vscSlnoHidden = __BuildControl__control16()
            parser.AddParsedSubObject(vscSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width:10%"">" & vbCrLf & "                                                                "))
            ptNameLabel = __BuildControl__control17()
            parser.AddParsedSubObject(ptNameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            sexLabel = __BuildControl__control18()
            parser.AddParsedSubObject(sexLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width:5%"">" & vbCrLf & "                                                                "))
            ageLabel = __BuildControl__control19()
            parser.AddParsedSubObject(ageLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width:15%"">" & vbCrLf & "                                                                "))
            doctorLabel = __BuildControl__control20()
            parser.AddParsedSubObject(doctorLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            consultDateLabel = __BuildControl__control21()
            parser.AddParsedSubObject(consultDateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            editDateLabel = __BuildControl__control22()
            parser.AddParsedSubObject(editDateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                             <td style=""width:25%"">" & vbCrLf & "                                                                "))
            descLabel = __BuildControl__control23()
            parser.AddParsedSubObject(descLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    "))
        End Sub

        ''' <summary>
        ''' The footer writes only the closing tbody and table tags, once after the last item.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    </tbody>" & vbCrLf & "                                                        </table>"))
        End Sub

        ''' <summary>
        ''' Nothing renders for items until DataBind is called on this repeater. Each item then
        ''' instantiates the item template and raises DataBinding on its controls, which fill
        ''' themselves from that item's row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlrptErx() As Repeater
            Dim rpt As New Repeater()
            rptErx = rpt
            rpt.TemplateControl = Me
            rpt.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            rpt.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control12))
            rpt.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control24))
            rpt.ID = "rptErx"
            Return rpt
        End Function

        ''' <summary>
        ''' Content template of updPanel1: a resource slice, then the repeater, then literal markup
        ''' that closes a div, a cell, a row and a table.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim rpt As Repeater
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12479, 536, True))
            rpt = __BuildControlrptErx()
            parser.AddParsedSubObject(rpt)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        ''' <summary>
        ''' ControlID is resolved by string when the trigger is set up, so it must match the ID
        ''' given to the search button.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnSearch"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Same as the search trigger, but for the clear button's ServerClick.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As AsyncPostBackTrigger
            Dim trigger As New AsyncPostBackTrigger()
            trigger.ControlID = "btnClear"
            trigger.EventName = "ServerClick"
            Return trigger
        End Function

        ''' <summary>
        ''' Both triggers go into updPanel1's collection, so either button causes an async refresh
        ''' of the results panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control25(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim searchTrigger As AsyncPostBackTrigger = __BuildControl__control26()
            __ctrl.Add(searchTrigger)
            Dim clearTrigger As AsyncPostBackTrigger = __BuildControl__control27()
            __ctrl.Add(clearTrigger)
        End Sub

        ''' <summary>
        ''' Conditional results panel. The search and clear buttons sit in UpdatePanel1, but these
        ''' triggers make the same async postback refresh this panel as well, so both the search
        ''' strip and the results update together.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            updPanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            panel.ID = "updPanel1"
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            __BuildControl__control25(panel.Triggers)
            Return panel
        End Function

        ''' <summary>
        ''' Empty div with a high stacking order and an ID. It contains only whitespace when built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlApprovalDiv() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            ApprovalDiv = div
            div.ID = "ApprovalDiv"
            DirectCast(div, IAttributeAccessor).SetAttribute("style", "z-index: 1000; width: 97%;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return div
        End Function

        ''' <summary>
        ''' Builds the form children in document order: resource text, ScriptManager, progress
        ''' display, four hidden inputs, title and summary markup, search panel, results panel,
        ''' approval div and closing resource text. The ScriptManager comes before every control
        ''' that uses it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim remarksHidden, bmcSlnoHidden, pdCodeHidden, doCodeHidden As HtmlInputHidden
            Dim searchPanel, resultPanel As UpdatePanel
            Dim approvalPanel As HtmlGenericControl
            Dim parser As IParserAccessor = form
            ' Resource slices in the form continue the same contiguous sequence: 13015 plus 338
            ' gives 13353, the next slice's offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13015, 338, True))
            manager = __BuildControlScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "  "))
            progress = __BuildControldivLoadMessage()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            remarksHidden = __BuildControlhdnremarks()
            parser.AddParsedSubObject(remarksHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            bmcSlnoHidden = __BuildControlhdnBmcSlno()
            parser.AddParsedSubObject(bmcSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            pdCodeHidden = __BuildControlhdnPdCode()
            parser.AddParsedSubObject(pdCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            doCodeHidden = __BuildControlhdndocode()
            parser.AddParsedSubObject(doCodeHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divDictionary"" style=""display:none;"" ></div>" & vbCrLf & "    <div class=""TitleDisplay"">" & vbCrLf & "        ERx Error Log Details</div>" & vbCrLf & "    <div id=""SummaryDiv"" style=""width: 100%; padding: 3px !important;box-sizing:border-box;"">" & vbCrLf & "    "))
            searchPanel = __BuildControlUpdatePanel1()
            parser.AddParsedSubObject(searchPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13353, 348, True))
            resultPanel = __BuildControlupdPanel1()
            parser.AddParsedSubObject(resultPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13701, 417, True))
            approvalPanel = __BuildControlApprovalDiv()
            parser.AddParsedSubObject(approvalPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14118, 508, True))
            Return form
        End Function

        ''' <summary>
        ''' Calls InitializeCulture before building any control. A culture set there is the one
        ''' CultureInfo.CurrentCulture and Format use when the rows are later bound.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_erxlogdetails_aspx)
            InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' The string resource pointer must be set before __BuildControlTree, because every
        ''' resource-based literal and WriteUTF8ResourceString call reads from it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so suspicious form, query string or cookie values raise
            ' an error when the page code accesses them.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 302767651
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
