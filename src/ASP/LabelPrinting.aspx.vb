' Builds the control tree for a label-printing page on top of the CSSD_LabelPrinting base class,
' turning its markup into live controls. The constructor does one-time shared setup, and
' FrameworkInitialize then points the page at the shared string resource and calls
' __BuildControlTree. That call adds the head, then a form holding a ScriptManager, an
' UpdateProgress and an UpdatePanel. The panel wraps the RptLabelData repeater, which renders a
' checkbox, row number, description, batch number and expiry date for each row. Each row also
' carries hidden item-code and quantity fields, so those values post back with the form alongside
' the row's checkbox.
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' The page class that serves the request. IRequiresSessionState gives it read and write access
    ''' to session state, and the fields ScriptManager1, UpdateProgress1, RptLabelData, UpdatePanel1
    ''' and form1 are filled in here so the base class code can reach the controls.
    ''' </summary>
    <Global.System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class cssd_labelprinting_aspx
        Inherits Global.CSSD_LabelPrinting
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared across all instances in the application, so the resource read and dependency
        ''' setup in the constructor run only for the first instance.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Holds the page's static markup text. Each CreateResourceBasedLiteralControl call renders
        ''' a slice of it, picked by offset and length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped form of the two dependency paths, computed once and attached to every page
        ''' instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Sets the path first, then does the shared setup once, then sets the timeout. The
            ' timeout is set on every instance because it applies to the current request, not to
            ' the shared state.
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/CSSD/LabelPrinting.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A two-element array, since VB array bounds are inclusive, so dependencies(1) is
                ' the last slot.
                Dim dependencies(1) As String
                dependencies(0) = "~/CSSD/LabelPrinting.aspx"
                dependencies(1) = "~/CSSD/LabelPrinting.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' Set per request. Server.ScriptTimeout is in seconds, so this value effectively
            ' removes the time limit on the request.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means handlers such as Page_Load are not wired up by name. Any event
        ''' handling in the base class has to be attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The head's title element, with its text as a single literal child.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl("Label Printing"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Each link builder sets Href as a property. It sets rel and type through
        ''' IAttributeAccessor, so they render as plain attributes with these exact values.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "css/style.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The icon link sets rel before Href and sets no type attribute, unlike the stylesheet
        ''' links.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            __ctrl.Href = "../Img/favicon.ico"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' This stylesheet link is added to the head after the large resource slice, so any rules
        ''' in it come later in the cascade than the earlier links.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../css/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Rendering order follows the order of the AddParsedSubObject calls: title, four links,
        ''' then resource slices interleaved with the remaining three links. Reordering these calls
        ''' reorders the head's output.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Dim titleControl As HtmlTitle = Me.__BuildControl__control3()
            Dim styleLink As HtmlLink
            Dim recordStyleLink As HtmlLink
            Dim localStyleLink As HtmlLink
            Dim iconLink As HtmlLink
            Dim jqueryUiLink As HtmlLink
            Dim paginationLink As HtmlLink
            Dim secondStyleLink As HtmlLink
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(titleControl)
            styleLink = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(styleLink)
            recordStyleLink = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(recordStyleLink)
            localStyleLink = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(localStyleLink)
            iconLink = Me.__BuildControl__control7()
            __parser.AddParsedSubObject(iconLink)
            ' The resource slices are consecutive offset and length pairs. (0, 349) ends at 349,
            ' (349, 352) ends at 701, (701, 3161) ends at 3862, and (3862, 593) ends at 4455,
            ' where the header template's first slice begins. The form's last slice (6646, 597)
            ' continues the chain. Changing one length shifts every later offset.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 349, True))
            jqueryUiLink = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(jqueryUiLink)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(349, 352, True))
            paginationLink = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(paginationLink)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(701, 3161, True))
            secondStyleLink = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(secondStyleLink)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3862, 593, True))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Assigned to the base class field ScriptManager1 before the ID is set. It must sit in the
        ''' form ahead of the UpdatePanel and UpdateProgress, because both need a ScriptManager on
        ''' the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Progress template: a fixed "Processing.. Please Wait..." block, instantiated into the
        ''' UpdateProgress when it is built.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        ''' <summary>
        ''' No AssociatedUpdatePanelID is set, so this progress block shows during any asynchronous
        ''' postback on the page, not just UpdatePanel1's.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.UpdateProgress1 = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ID = "UpdateProgress1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header checkbox with ID chkAll and class ChkMark. It is a plain HTML input, so any
        ''' select-all behaviour comes from client script keyed on these attributes.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkAll"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ChkMark")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header template, built once per data bind: a resource slice, the chkAll checkbox, then a
        ''' second slice. Its offsets 4455 and 4785 continue the chain (4455 + 330 = 4785), and the
        ''' chain resumes at 5560 = 4785 + 775.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim checkAll As HtmlInputCheckBox
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4455, 330, True))
            checkAll = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(checkAll)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4785, 775, True))
        End Sub

        ''' <summary>
        ''' Per-row checkbox. Each row gets its own instance with ID chkMark, and the repeater item
        ''' acts as a naming container, so the posted names stay unique across rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlInputCheckBox
            Dim __ctrl As HtmlInputCheckBox = New HtmlInputCheckBox()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            __ctrl.ID = "chkMark"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "ChkClass")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Three static strings interleaved with two bound strings render as static0, bound0,
        ''' static1, bound1, static2. That gives: close the checkbox cell and open a 2% cell, the
        ''' row number, close and open a 32% cell, the description, then whitespace before the
        ''' item-code hidden field in the same cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td width=""2%"">" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                                <td width=""32%"">" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(2, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control17
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs when the repeater item data-binds. BindingContainer is the RepeaterItem, whose
        ''' ItemIndex is zero-based, so adding 1 numbers rows from 1. The first row shows "1" and
        ''' the tenth shows "10".
        ''' </summary>
        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
            ' DataItem is indexed late-bound by column name, so the bound row object must expose
            ' an ITC_DESC column. Convert.ToString turns DBNull into an empty string.
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("ITC_DESC"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden field carrying the row's item code. Its value posts back with the form, so server
        ''' code can pair it with the row's checkbox.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hiditcode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return __ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            ' Filled from IT_CODE at bind time. If the repeater is not re-bound on postback, the
            ' value survives through the posted form field.
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("IT_CODE"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Two static strings around one bound value: a new 32% cell, the batch number, then
        ''' whitespace before the quantity hidden field in the same cell.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                 <td width=""32%"">" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control19
            Return __ctrl
        End Function

        Public Sub __DataBind__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' Reads ITC_BATCHNO from the row by name, with the same late-bound lookup as the
            ' description.
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("ITC_BATCHNO"), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Hidden field carrying the row's quantity, posted back alongside chkMark and hiditcode.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidQty"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim dataBindingExpressionBuilderTarget As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(dataBindingExpressionBuilderTarget.BindingContainer, RepeaterItem)
            ' The quantity is stored as text in the current culture, so any code reading it back
            ' must parse it with matching rules.
            dataBindingExpressionBuilderTarget.Value = Convert.ToString(Container.DataItem("ITN_QTY"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Opens the last 32% cell, shows the expiry date, then closes the cell and the table row.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                </td>" & vbCrLf & "                                <td width=""32%"">" & vbCrLf & "                                    ")
            __ctrl.SetStaticString(1, vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control21
            Return __ctrl
        End Function

        Public Sub __DataBind__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Container = CType(target.BindingContainer, RepeaterItem)
            ' The value goes through ToString and CDate, so it must parse as a date under the
            ' current culture. It is then formatted with the invariant culture, so day 5 of month
            ' 3 always renders as "05/03/" followed by the four-digit year, whatever the server
            ' locale is.
            target.SetDataBoundString(0, Convert.ToString(CDate(Container.DataItem("ITD_EXPDATE").ToString()).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template, built once per data row. The literal opens the row and first cell, then
        ''' the checkbox, description literal, item-code field, batch literal, quantity field and
        ''' expiry literal follow. Each literal closes the previous cell, so this order has to match
        ''' the static strings.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control15(ByVal __ctrl As Control)
            Dim markBox As HtmlInputCheckBox
            Dim descLiteral As DataBoundLiteralControl
            Dim itemCodeField As HtmlInputHidden
            Dim batchLiteral As DataBoundLiteralControl
            Dim quantityField As HtmlInputHidden
            Dim expiryLiteral As DataBoundLiteralControl
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr >" & vbCrLf & "                                <td width=""2%"">" & vbCrLf & "                                    "))
            markBox = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(markBox)
            descLiteral = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(descLiteral)
            itemCodeField = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(itemCodeField)
            batchLiteral = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(batchLiteral)
            quantityField = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(quantityField)
            expiryLiteral = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(expiryLiteral)
        End Sub

        ''' <summary>
        ''' Footer template, built once after all items. It only closes the table and adds
        ''' whitespace.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control22(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </table>" & vbCrLf & "                        "))
        End Sub

        ''' <summary>
        ''' Templates are instantiated only when the repeater is data-bound: the header once, the
        ''' item template once per row, and the footer once. With an empty data source the header
        ''' and footer still render with no rows between them.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRptLabelData() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptLabelData = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control13))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control22))
            __ctrl.ID = "RptLabelData"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content of the UpdatePanel: a full-width div, the repeater, then the resource slice
        ''' (5560, 1086). That slice carries the markup that follows the repeater inside the panel.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim labelRepeater As Repeater
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div style=""width: 100%;"">" & vbCrLf & "                    "))
            labelRepeater = Me.__BuildControlRptLabelData()
            __parser.AddParsedSubObject(labelRepeater)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(5560, 1086, True))
        End Sub

        ''' <summary>
        ''' Anything in this template is re-rendered on asynchronous postbacks triggered from inside
        ''' the panel, which includes the repeater rows.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Form children in order: ScriptManager, UpdateProgress, the resource slice (6646, 597),
        ''' then UpdatePanel1. The closing literal ends with a div close and an HTML comment.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(scriptManager)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            progress = Me.__BuildControlUpdateProgress1()
            __parser.AddParsedSubObject(progress)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6646, 597, True))
            panel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(panel)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Root of the tree. It writes the XHTML doctype and html opening tag, then the head, body
        ''' and form, and finally the closing tags.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As cssd_labelprinting_aspx)
            ' Called before any controls are built, so culture-dependent work that follows, such
            ' as the Convert.ToString calls at bind time, sees the culture chosen here.
            Me.InitializeCulture()
            Dim headControl As HtmlHead
            Dim formControl As HtmlForm
            Dim __parser As IParserAccessor = __ctrl
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            headControl = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(headControl)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            formControl = Me.__BuildControlform1()
            __parser.AddParsedSubObject(formControl)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form or query values that look like markup raise an
            ' error when they are read.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return -828592199
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
