' Builds the server-side control tree for the patient billing information change page and links
' each control to the code-behind base class through the fields each builder assigns, such as
' txtPtName, cmbGender and btnSave. FrameworkInitialize first points the page at a shared string
' resource. It then calls __BuildControlTree, which goes down through the head builder, the form
' builder and the UpdatePanel template builder, each adding children in document order. Static
' markup between controls comes either from inline LiteralControl strings or from ranges of that
' shared resource, read by offset and length. These ranges run back to back, so each one starts
' where the one before it ends. The shared fields are filled by the first instance in the
' AppDomain and reused by every later instance.
Imports System.Globalization
Imports System.Runtime.CompilerServices
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Namespace ASP
<CompilerGlobalScope()>
Partial Public Class ip_patientbillinginfochange_aspx
    Inherits Global.IP_PatientBillingInfoChange
    Implements Global.System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Set last in the first constructor run, after both shared values below are stored, so the
    ''' resource read and the dependency wrapping happen once per AppDomain.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Handle returned by ReadStringResource. FrameworkInitialize passes it to
    ''' SetStringResourcePointer so that every offset/length read in this class indexes into it.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the two dependency paths. It is built once here and attached to each new
    ''' instance in FrameworkInitialize.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/IP/PatientBillingInfoChange.aspx"
        ' Only the first construction enters this block. Later instances reuse the shared resource
        ' handle and dependency list.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) declares upper bound 1, which gives exactly two slots: one for the
            ' markup path and one for the code path below.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/IP/PatientBillingInfoChange.aspx"
            dependencies(1) = "~/IP/PatientBillingInfoChange.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30,000,000 is roughly 347 days. It sits outside the
        ' shared guard and is set on every instance.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    ''' <summary>
    ''' Returning False means handlers are not attached by method name, so page events in the
    ''' code-behind must be wired explicitly, for example with a Handles clause.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Builds the content-type meta element. It becomes index 0 of the head's children, and the
    ''' head render delegate depends on that position.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlMeta
        Dim ctrl As New HtmlMeta()
        Dim attrs As IAttributeAccessor = ctrl
        attrs.SetAttribute("http-equiv", "Content-Type")
        ctrl.Content = "text/html; charset=utf-8"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        ' The title text is a literal child of the title element. It becomes head child index 1.
        parser.AddParsedSubObject(New LiteralControl("Patient Billing Information Change"))
        Return ctrl
    End Function

    ''' <summary>
    ''' The stylesheet links become head children 2, 3, 4 and 5 in builder order. The browser
    ''' applies later sheets over earlier ones for rules of equal specificity, so reordering the
    ''' calls in __BuildControl__control2 changes both the styling and the indexes used by the
    ''' render delegate.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        Dim attrs As IAttributeAccessor = ctrl
        ctrl.Href = "../css/EMRStyle.css"
        attrs.SetAttribute("rel", "stylesheet")
        attrs.SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        Dim attrs As IAttributeAccessor = ctrl
        ctrl.Href = "../css/EMRPatientRecord.css"
        attrs.SetAttribute("rel", "stylesheet")
        attrs.SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        Dim attrs As IAttributeAccessor = ctrl
        ctrl.Href = "../css/NSStyle.css"
        attrs.SetAttribute("rel", "stylesheet")
        attrs.SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As New HtmlLink()
        Dim attrs As IAttributeAccessor = ctrl
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        attrs.SetAttribute("rel", "stylesheet")
        attrs.SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The string argument is the tag name the HtmlHead renders.
        Dim ctrl As New HtmlHead("head")
        Dim parser As IParserAccessor = ctrl
        ' Each AddParsedSubObject call appends at the next index: meta 0, title 1, the three site
        ' stylesheets 2–4 and the jQuery UI sheet 5.
        parser.AddParsedSubObject(__BuildControl__control3())
        parser.AddParsedSubObject(__BuildControl__control4())
        parser.AddParsedSubObject(__BuildControl__control5())
        parser.AddParsedSubObject(__BuildControl__control6())
        parser.AddParsedSubObject(__BuildControl__control7())
        parser.AddParsedSubObject(__BuildControl__control8())
        ' The delegate replaces default child rendering, so only what __Render__control2 writes
        ' appears inside the head. A child that is added here but not rendered there never reaches
        ' the output.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' Emits the head's inner markup by interleaving children, picked by index, with four resource
    ''' chunks and two server timestamps. The chunk offsets chain end to end: 0+424=424,
    ''' 424+1087=1511, 1511+6891=8402, 8402+3467=11869, and 11869 is where the UpdatePanel
    ''' template's first chunk starts.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        ' Indexes 0 to 4 are the meta, the title and the first three stylesheets, in the order
        ' __BuildControl__control2 added them.
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        parameterContainer.Controls(4).RenderControl(__w)
        ' This chunk falls between the third site stylesheet (index 4) and the jQuery UI sheet
        ' (index 5). Removing a head child makes a later index run past the collection and throw.
        Me.WriteUTF8ResourceString(__w, 0, 424, True)
        parameterContainer.Controls(5).RenderControl(__w)
        Me.WriteUTF8ResourceString(__w, 424, 1087, True)
        ' Invariant culture keeps "/" as a literal slash. The result is always a two-digit day, a
        ' two-digit month and a four-digit year, in that order, from the server clock at render
        ' time.
        __w.Write(DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture))
        Me.WriteUTF8ResourceString(__w, 1511, 6891, True)
        ' No culture is passed, so the current thread culture (set by InitializeCulture during
        ' tree building) supplies the date separator, the time separator and the AM/PM designator.
        ' "hh" is 12-hour, so 13:05 renders as "01:05" and only "tt" tells it apart from morning.
        __w.Write(DateTime.Now.ToString("MM/dd/yyyy hh:mm:ss tt"))
        Me.WriteUTF8ResourceString(__w, 8402, 3467, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        ' The ScriptManager must come before the UpdateProgress and UpdatePanel that depend on it.
        ' __BuildControlform1 adds it as the form's first server control.
        Dim ctrl As New ScriptManager()
        Me.ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control9(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The template's content is the wait message shown while an async postback is in flight.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait...</div>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        ' No AssociatedUpdatePanelID is set, so this progress display appears for any async
        ' postback on the page, including those raised by btnSave and btnLoad.
        Dim ctrl As New UpdateProgress()
        Me.divLoadMessage = ctrl
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control9))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    ''' <summary>
    ''' hidOpnKey and hidMode sit in the form but outside UpdatePanel1. A partial postback does not
    ''' re-render them, so server-side changes to their values reach the browser only on a full
    ''' postback.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhidOpnKey() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hidOpnKey = ctrl
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hidOpnKey"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hidMode = ctrl
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hidMode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPatient() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        ' Inside the panel template. The "Mandatory" class is only a rendered attribute, and
        ' nothing here checks the value on the server.
        Me.txtPatient = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtPatient"
        attrs.SetAttribute("class", "Mandatory")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblPatName() As HtmlGenericControl
        ' HtmlGenericControl renders the given tag, so this is a label element. The whitespace
        ' literal is its only child, and setting InnerText or InnerHtml replaces that child.
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblPatName = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblPatName"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblGender() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblGender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblGender"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblDOB() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblDOB = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblDOB"
        attrs.SetAttribute("class", "ValueText")
        ' Carries the same width and margin as txtDOB further down in the template.
        attrs.SetAttribute("style", "width: 10%; margin-right: 35px;")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblYearAge() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblYearAge = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblYearAge"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblMonthAge() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblMonthAge = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblMonthAge"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblDayAge() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblDayAge = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblDayAge"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblAddress() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblAddress = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblAddress"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblguardian() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblguardian = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblguardian"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblMobile() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblMobile = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblMobile"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAddr1() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnAddr1 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnAddr1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAddr2() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnAddr2 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnAddr2"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAddr3() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnAddr3 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnAddr3"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAddr4() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnAddr4 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnAddr4"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnsaCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnsaCode = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnsaCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnSex() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnSex = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnSex"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMobile() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnMobile = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnMobile"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnEmail() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        Dim attrs As IAttributeAccessor = ctrl
        Me.hdnEmail = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "hidden")
        ctrl.ID = "hdnEmail"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControllblEmail() As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("label")
        Dim attrs As IAttributeAccessor = ctrl
        Dim parser As IParserAccessor = ctrl
        Me.lblEmail = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "lblEmail"
        attrs.SetAttribute("class", "ValueText")
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmbtitle() As DropDownList
        Dim ctrl As New DropDownList()
        Dim attrs As IAttributeAccessor = ctrl
        Me.cmbtitle = ctrl
        ctrl.TemplateControl = Me
        ' The stylesheet theme skin is applied before the properties below are set, so any
        ' explicit value assigned afterwards overrides the skin.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "cmbtitle"
        ' With AutoPostBack False, changing the selection posts nothing. The value travels only
        ' with the next postback that another control triggers.
        ctrl.AutoPostBack = False
        attrs.SetAttribute("name", "cmbtitle")
        ctrl.CssClass = "Mandatory"
        attrs.SetAttribute("size", "1")
        attrs.SetAttribute("Style", "width: 5%;")
        attrs.SetAttribute("class", "NewText")
        ' The data- attributes are rendered verbatim onto the select element, and nothing in this
        ' class reads them.
        attrs.SetAttribute("data-manname", "Sa_Code")
        attrs.SetAttribute("data-tab", "first")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtPtName() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtPtName = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtPtName"
        ' MaxLength only renders the maxlength attribute, so the browser limits typing. A posted
        ' value longer than 100 characters is not truncated here.
        ctrl.MaxLength = 100
        ' text-transform only changes how the text is displayed. The posted value keeps whatever
        ' case the user typed.
        attrs.SetAttribute("style", "width: 50.5%;text-transform: uppercase;")
        attrs.SetAttribute("class", "Mandatory")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control12() As ListItem
        ' The empty value makes an untouched selection post an empty string rather than a gender
        ' code.
        Dim item As New ListItem()
        item.Value = ""
        item.Text = "Select"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control13() As ListItem
        Dim item As New ListItem()
        item.Value = "M"
        item.Text = "Male"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control14() As ListItem
        Dim item As New ListItem()
        item.Value = "F"
        item.Text = "Female"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control15() As ListItem
        Dim item As New ListItem()
        item.Value = "T"
        item.Text = "Transgender"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As ListItem
        Dim item As New ListItem()
        item.Value = "O"
        item.Text = "Others"
        Return item
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As ListItemCollection)
        __ctrl.Add(__BuildControl__control12())
        __ctrl.Add(__BuildControl__control13())
        __ctrl.Add(__BuildControl__control14())
        __ctrl.Add(__BuildControl__control15())
        __ctrl.Add(__BuildControl__control16())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlcmbGender() As DropDownList
        Dim ctrl As New DropDownList()
        Dim attrs As IAttributeAccessor = ctrl
        Me.cmbGender = ctrl
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        attrs.SetAttribute("name", "cmbGender")
        attrs.SetAttribute("size", "1")
        ctrl.ID = "cmbGender"
        ' Three classes are applied together. "Mandatory" here matches the marker used on the
        ' other required inputs.
        ctrl.CssClass = "Mandatory NewText Mandatoryinpage"
        attrs.SetAttribute("Style", "width: 90%;")
        __BuildControl__control11(ctrl.Items)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDOB() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtDOB = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtDOB"
        attrs.SetAttribute("style", "width: 10%; margin-right: 35px;")
        attrs.SetAttribute("class", "Mandatory")
        ' The ID is passed to the script as a literal string, so renaming the control's ID also
        ' requires changing this argument.
        attrs.SetAttribute("onfocus", "javascript:NewCal('txtDOB','ddmmyyyy')")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtYear() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtYear = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtYear"
        ' The three age inputs have no MaxLength and no class, so nothing here limits or marks
        ' them.
        attrs.SetAttribute("style", "width: 20px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtMonth() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtMonth = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtMonth"
        attrs.SetAttribute("style", "width: 20px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtDay() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtDay = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtDay"
        attrs.SetAttribute("style", "width: 20px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtAddr1() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtAddr1 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtAddr1"
        attrs.SetAttribute("style", "width: 56%;text-transform: uppercase;")
        ' Every address line is capped at 40 characters in the browser. The same limit is repeated
        ' on txtAddr2 to txtAddr4.
        ctrl.MaxLength = 40
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtAddr2() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtAddr2 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtAddr2"
        attrs.SetAttribute("style", "width: 56%;text-transform: uppercase;")
        ctrl.MaxLength = 40
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtAddr3() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtAddr3 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtAddr3"
        attrs.SetAttribute("style", "width: 56%;text-transform: uppercase;")
        ctrl.MaxLength = 40
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtAddr4() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtAddr4 = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtAddr4"
        attrs.SetAttribute("style", "width: 56%;text-transform: uppercase;")
        ctrl.MaxLength = 40
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtGuardian() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtGuardian = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtGuardian"
        attrs.SetAttribute("style", "width: 56%;text-transform: uppercase;")
        ctrl.MaxLength = 100
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNewMobileNo() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtNewMobileNo = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtNewMobileNo"
        attrs.SetAttribute("style", "width: 147px;")
        ctrl.MaxLength = 40
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtNewEmail() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtNewEmail = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtNewEmail"
        attrs.SetAttribute("style", "width: 38.8%;")
        ' The placeholder is only a visual hint. Nothing in this class checks the email format.
        attrs.SetAttribute("placeholder", "yourmail@domain.com")
        ctrl.MaxLength = 70
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxtFrom() As HtmlInputText
        Dim ctrl As New HtmlInputText()
        Dim attrs As IAttributeAccessor = ctrl
        Me.txtFrom = ctrl
        ctrl.TemplateControl = Me
        attrs.SetAttribute("type", "text")
        ctrl.ID = "txtFrom"
        attrs.SetAttribute("class", "Mandatory")
        ' Same calendar pattern as txtDOB. The literal 'txtFrom' must stay equal to the control's
        ' ID.
        attrs.SetAttribute("onfocus", "javascript:NewCal('txtFrom','ddmmyyyy')")
        attrs.SetAttribute("style", "width: 90%;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' Shared whitespace separator reused between the controls below. It affects only the
        ' indentation of the output.
        Dim lineBreak As String = vbCrLf & "                                "
        ' Read-only labels come first, then the hidden fields, then the editable inputs. Each
        ' chunk's offset equals the previous chunk's offset plus its length.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(11869, 545, True))
        parser.AddParsedSubObject(__BuildControltxtPatient())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(12414, 692, True))
        parser.AddParsedSubObject(__BuildControllblPatName())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13106, 378, True))
        parser.AddParsedSubObject(__BuildControllblGender())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13484, 332, True))
        parser.AddParsedSubObject(__BuildControllblDOB())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(13816, 332, True))
        parser.AddParsedSubObject(__BuildControllblYearAge())
        ' The unit text "Years" and "Months" is inline, while the text around the day label comes
        ' from the resource.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Years" & lineBreak))
        parser.AddParsedSubObject(__BuildControllblMonthAge())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Months" & lineBreak))
        parser.AddParsedSubObject(__BuildControllblDayAge())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14148, 429, True))
        parser.AddParsedSubObject(__BuildControllblAddress())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14577, 392, True))
        parser.AddParsedSubObject(__BuildControllblguardian())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14969, 378, True))
        parser.AddParsedSubObject(__BuildControllblMobile())
        parser.AddParsedSubObject(New LiteralControl("                                " & lineBreak))
        ' Hidden fields render between the read-only labels and the edit inputs, with only
        ' whitespace between them.
        parser.AddParsedSubObject(__BuildControlhdnAddr1())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnAddr2())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnAddr3())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnAddr4())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnsaCode())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnSex())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnMobile())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControlhdnEmail())
        ' Resumes the resource chain at 15347, which is 14969+378 from the last chunk before the
        ' hidden fields.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15347, 344, True))
        parser.AddParsedSubObject(__BuildControllblEmail())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(15691, 695, True))
        parser.AddParsedSubObject(__BuildControlcmbtitle())
        parser.AddParsedSubObject(New LiteralControl(lineBreak))
        parser.AddParsedSubObject(__BuildControltxtPtName())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16386, 371, True))
        parser.AddParsedSubObject(__BuildControlcmbGender())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16757, 303, True))
        parser.AddParsedSubObject(__BuildControltxtDOB())
        ' The Age caption is inline markup rather than a resource chunk, so editing it does not
        ' shift any offset.
        parser.AddParsedSubObject(New LiteralControl(lineBreak & "<label style=""font-weight: bold; font-size: 12px;"">" & vbCrLf & "                                    Age</label>" & lineBreak))
        parser.AddParsedSubObject(__BuildControltxtYear())
        parser.AddParsedSubObject(New LiteralControl("Years" & lineBreak))
        parser.AddParsedSubObject(__BuildControltxtMonth())
        parser.AddParsedSubObject(New LiteralControl("Months" & lineBreak))
        parser.AddParsedSubObject(__BuildControltxtDay())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17060, 400, True))
        parser.AddParsedSubObject(__BuildControltxtAddr1())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17460, 321, True))
        parser.AddParsedSubObject(__BuildControltxtAddr2())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17781, 321, True))
        parser.AddParsedSubObject(__BuildControltxtAddr3())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18102, 321, True))
        parser.AddParsedSubObject(__BuildControltxtAddr4())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18423, 363, True))
        parser.AddParsedSubObject(__BuildControltxtGuardian())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18786, 364, True))
        parser.AddParsedSubObject(__BuildControltxtNewMobileNo())
        ' Inline Email caption. Like the Age caption, it sits outside the resource chain.
        parser.AddParsedSubObject(New LiteralControl(lineBreak & " <label style=""font-weight: bold; font-size: 12px;"">Email</label>" & lineBreak))
        parser.AddParsedSubObject(__BuildControltxtNewEmail())
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19150, 389, True))
        parser.AddParsedSubObject(__BuildControltxtFrom())
        ' These closing tags must balance the markup opened earlier in this template, or the
        ' panel's rendered HTML becomes malformed.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td colspan=""2"">" & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "            "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnSave"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        ' btnLoad is styled display:none and cannot be clicked by the user, so its ServerClick
        ' only arrives when script raises it.
        trigger.ControlID = "btnLoad"
        trigger.EventName = "ServerClick"
        Return trigger
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control17(ByVal __ctrl As UpdatePanelTriggerCollection)
        ' Both triggers are registered on the same panel, so a save or a load refreshes the whole
        ' template.
        __ctrl.Add(__BuildControl__control18())
        __ctrl.Add(__BuildControl__control19())
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim ctrl As New UpdatePanel()
        Me.UpdatePanel1 = ctrl
        ' The template method runs when the panel instantiates its content, not here, so the
        ' fields it assigns (txtPtName and the others) are set only once that happens.
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
        ctrl.ID = "UpdatePanel1"
        __BuildControl__control17(ctrl.Triggers)
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnSave() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        Dim attrs As IAttributeAccessor = ctrl
        Me.btnSave = ctrl
        ' With type "button" the input does not submit the form on its own.
        attrs.SetAttribute("type", "button")
        ctrl.ID = "btnSave"
        attrs.SetAttribute("class", "NewButton")
        ' The access key matches the "[Alt+S]" shown in the caption. Change both together.
        attrs.SetAttribute("accesskey", "s")
        ctrl.Value = "Save [Alt+S]"
        attrs.SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnClose() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        Dim attrs As IAttributeAccessor = ctrl
        Me.btnClose = ctrl
        attrs.SetAttribute("type", "button")
        ctrl.ID = "btnClose"
        ' The access key matches the "[Alt+O]" in the caption.
        attrs.SetAttribute("accesskey", "o")
        attrs.SetAttribute("class", "NewButton")
        ctrl.Value = "Close [Alt+O]"
        attrs.SetAttribute("style", "min-width: 100px; height: 30px;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnLoad() As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        Dim attrs As IAttributeAccessor = ctrl
        Me.btnLoad = ctrl
        attrs.SetAttribute("type", "button")
        ctrl.ID = "btnLoad"
        ' Hidden from view. It exists to be the source of the second async trigger.
        attrs.SetAttribute("style", "display: none;")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim ctrl As New HtmlForm()
        Me.form1 = ctrl
        ctrl.ID = "form1"
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        ' Added first among the server controls so that the UpdateProgress and UpdatePanel after
        ' it can find it.
        parser.AddParsedSubObject(__BuildControlScriptManager1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControldivLoadMessage())
        ' divMessage is plain markup, not a server control. The server cannot reach it, and it
        ' sits outside the panel.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""divMessage"" class=""divNormalMessage"" style=""display: none"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlhidOpnKey())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlhidMode())
        ' Offset 19539 continues directly from the panel template's last chunk.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(19539, 555, True))
        parser.AddParsedSubObject(__BuildControlUpdatePanel1())
        ' 19539+555=20094. This chunk of 279 ends the resource chain at 20373.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(20094, 279, True))
        ' The buttons are added after UpdatePanel1, outside it, which is why btnSave and btnLoad
        ' need the async triggers.
        parser.AddParsedSubObject(__BuildControlbtnSave())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnClose())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        parser.AddParsedSubObject(__BuildControlbtnLoad())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ip_patientbillinginfochange_aspx)
        ' Culture is initialised before any control exists, so the thread culture is in place for
        ' the culture-dependent timestamp in the head.
        Me.InitializeCulture()
        Dim parser As IParserAccessor = __ctrl
        ' Doctype and opening html tag go out as plain text before the head control.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
        parser.AddParsedSubObject(__BuildControl__control2())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        parser.AddParsedSubObject(__BuildControlform1())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Must run before __BuildControlTree, because CreateResourceBasedLiteralControl and
        ' WriteUTF8ResourceString read from this pointer by offset.
        Me.SetStringResourcePointer(__stringResource, 0)
        Me.__BuildControlTree(Me)
        ' Ties this instance to the markup and code files recorded by the first constructor.
        Me.AddWrappedFileDependencies(__fileDependencies)
        ' Marks the Form, QueryString and Cookies collections for request validation when they are
        ' next read. Code later in the lifecycle that reads posted values goes through that check.
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 850962991
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
