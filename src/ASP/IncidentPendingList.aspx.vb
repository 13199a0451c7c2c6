Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' This class builds the page's control tree: the head with its style links, the script
    ''' manager, the filter bar, two nested update panels and the pending-incident repeater. The
    ''' fields it fills through Me, such as Head1 and RptrPendinglist, are declared on
    ''' NS_PendingList.
    ''' </summary>
    Public Class ns_incidentpendinglist_aspx
        Inherits Global.NS_PendingList
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance of the page in the application domain. It becomes True only
        ''' after the string resource and the dependency list are stored, so a constructor that
        ''' reads True skips the block and uses the values an earlier instance stored.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Held as Object and passed unchanged to SetStringResourcePointer at offset 0 in
        ''' FrameworkInitialize. Every resource chunk offset in this class, from 0 in the head to
        ''' 18306 in the form, is measured from the start of this one resource.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped form of the two virtual paths listed in the constructor. FrameworkInitialize
        ''' passes this same object to AddWrappedFileDependencies on every request, so the paths are
        ''' not wrapped again.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Each instance sets its own AppRelativeVirtualPath. The shared resource and dependency
        ''' block below runs only until one instance has completed it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' The page sits one folder below the application root, under NS. The ../css and
            ' ../jqueryui link paths climb out of that folder.
            Me.AppRelativeVirtualPath = "~/NS/IncidentPendingList.aspx"
            ' The shared fields are filled by the first instance in the application domain, and
            ' later instances reuse the same resource and dependency list.
            If Not ns_incidentpendinglist_aspx.__initialized Then
                ns_incidentpendinglist_aspx.__stringResource = Me.ReadStringResource()
                ' In Visual Basic the 1 is the upper index, so the array has two slots, 0 and 1.
                ' One holds the markup file and the other holds its code file.
                Dim dependencies(1) As String
                dependencies(0) = "~/NS/IncidentPendingList.aspx"
                dependencies(1) = "~/NS/IncidentPendingList.aspx.vb"
                ' Only the wrapped result is kept. The local array is not read again after this
                ' call.
                ns_incidentpendinglist_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ns_incidentpendinglist_aspx.__initialized = True
            End If
        End Sub

        ''' <summary>
        ''' With auto events off, methods named Page_Load and the like are not wired by name. Any
        ''' page event has to be attached with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the first head link. HtmlLink has a typed property only for Href, so rel and type
        ''' are set through IAttributeAccessor as plain attributes and render as written.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRStyle.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' The second link sets rel but no type attribute. Browsers still read a link with rel
        ''' stylesheet as CSS, so it loads like the other two.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return ctrl
        End Function

        ''' <summary>
        ''' This link renders third, after the other two sheets. Under the usual CSS cascade, its
        ''' rules win over rules of equal specificity from the first two links.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As HtmlLink = New HtmlLink()
            ctrl.Href = "../css/EMRPatientRecord.css"
            CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds Head1 and stores it in the Head1 field before filling it, so page code and the
        ''' control tree share one instance. The three links are added at positions 0, 1 and 2,
        ''' which are the positions __RenderHead1 reads. The render delegate then produces all of
        ''' the head's inner output.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim ctrl As HtmlHead = New HtmlHead("head")
            Me.Head1 = ctrl
            ctrl.ID = "Head1"
            Dim styleLink As HtmlLink = Me.__BuildControl__control2()
            Dim jqueryLink As HtmlLink
            Dim recordLink As HtmlLink
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(styleLink)
            jqueryLink = Me.__BuildControl__control3()
            parser.AddParsedSubObject(jqueryLink)
            recordLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(recordLink)
            ' With a render delegate set, the head writes its contents only through __RenderHead1
            ' instead of looping over its Controls collection. A fourth child added to Head1 later
            ' would stay in the tree but would not appear in the output unless __RenderHead1 wrote
            ' it too.
            ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__RenderHead1))
            Return ctrl
        End Function

        ''' <summary>
        ''' parameterContainer is the control that owns the delegate, which is Head1 here. The
        ''' head's inner output is the three links, then the first resource chunk, the encoded
        ''' CallFrom value and the second chunk, with nothing written between them.
        ''' </summary>
        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Children are rendered by position, so the three links must stay the first three
            ' children of Head1, in the order they are added.
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            ' Resource chunks are read by offset and length and lie end to end. For example, 3230
            ' + 11487 = 14717, which is where the repeater header chunk starts. Later chunks
            ' follow the same rule (14717 + 1792 = 16509, 16509 + 528 = 17037, and so on), so
            ' resizing one chunk shifts every chunk after it.
            Me.WriteUTF8ResourceString(__w, 0, 3230, True)
            ' JavaScriptStringEncode escapes quotes, backslashes and line breaks but adds no
            ' quotes of its own, so the text on either side has to place the value inside a
            ' JavaScript string literal. A missing CallFrom gives an empty string. Request
            ' searches the query string, form, cookies and server variables in that order, so a
            ' form field or cookie with this name is picked up too.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' The second chunk starts at 3230, exactly where the first one ended, and is 11487
            ' long. It is written after the CallFrom value, so that value sits at the seam between
            ' the two chunks.
            Me.WriteUTF8ResourceString(__w, 3230, 11487, True)
        End Sub

        ''' <summary>
        ''' The script manager is the first server control added to the form, ahead of
        ''' updateProgress1 and both update panels. Those controls look it up on the page and need
        ''' it placed before them in the tree.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = ctrl
            ctrl.ID = "ScriptManager1"
            ' Partial rendering must stay on for the two update panels to refresh without a full
            ' page load.
            ctrl.EnablePartialRendering = True
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the progress template's container with one static literal that holds the wait
        ''' message. The template is instantiated into updateProgress1, so the message is part of
        ''' the page from the first render and only its visibility changes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control5(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"" style=""top: 40px"">" & vbCrLf & "                Working...Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
        End Sub

        ''' <summary>
        ''' Builds the progress indicator and stores it in updateProgress1. DisplayAfter keeps its
        ''' default, so the message appears only after an asynchronous postback has run for that
        ''' delay. Requests that finish sooner never show it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdateProgress1() As UpdateProgress
            Dim ctrl As UpdateProgress = New UpdateProgress()
            Me.updateProgress1 = ctrl
            ' No AssociatedUpdatePanelID is set, so this template shows during an asynchronous
            ' postback from any panel on the page.
            ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
            ctrl.ID = "updateProgress1"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds a bold label that has an ID but holds only whitespace. Any caption it shows has
        ''' to be set by server code through the LalReqOrApr field, or by script.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLalReqOrApr() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.LalReqOrApr = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "LalReqOrApr"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Static caption for the start-date box. Unlike LalReqOrApr, its text is fixed here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllbldate() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lbldate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lbldate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 10px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        From Date" & vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the start-date box. Neither update panel nor the form is a naming container, so
        ''' the unique ID stays txtReqFrom, and so does the posted field name. Script and server
        ''' code can therefore use that plain name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReqFrom() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtReqFrom = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtReqFrom"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqFrom"
            ' 10 is the length of dd/mm/yyyy: 2 + 1 + 2 + 1 + 4 = 10.
            ctrl.MaxLength = 10
            ' The placeholder is only a hint shown while the box is empty. MaxLength caps the
            ' length at ten characters but does not fix the shape, so this control does not check
            ' the date format.
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Caption for the end-date box. It is bold and has a wider left margin than the start-date
        ''' caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlLabel1() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.Label1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Label1"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        To Date" & vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Same limits as txtReqFrom: ten characters, a dd/mm/yyyy hint and no format check.
        ''' Nothing on this control compares its value with the start date.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtReqTo() As HtmlInputText
            Dim ctrl As HtmlInputText = New HtmlInputText()
            Me.txtReqTo = ctrl
            ctrl.TemplateControl = Me
            ctrl.Name = "txtReqTo"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtReqTo"
            ctrl.MaxLength = 10
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 3px; width: 68px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Static caption placed just before the status list.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblStatus() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblStatus = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "lblStatus"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; margin-left: 20px;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        Status" & vbCrLf & "                                    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' The value E pairs with the same caption that __DataBind__control28 writes for E. The
        ''' list text and the row status text match only while both places spell it the same way.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "E"
            item.Text = "HOD Correction Pending"
            Return item
        End Function

        ''' <summary>
        ''' The value H pairs with the caption that the H branch in __DataBind__control28 writes.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "H"
            item.Text = "QA Analysis Pending"
            Return item
        End Function

        ''' <summary>
        ''' The value C. The row status text never tests for C; it shows this caption for any code
        ''' other than E and H.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As ListItem
            Dim item As ListItem = New ListItem()
            item.Value = "C"
            item.Text = "QA Verification Completed"
            Return item
        End Function

        ''' <summary>
        ''' Items are added in the order E, H, C, which gives them indexes 0, 1 and 2. A list with
        ''' no other selection falls back to index 0, so E is the default until code selects another
        ''' item.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As ListItemCollection)
            Dim correctionItem As ListItem = Me.__BuildControl__control8()
            __ctrl.Add(correctionItem)
            Dim analysisItem As ListItem = Me.__BuildControl__control9()
            __ctrl.Add(analysisItem)
            Dim completedItem As ListItem = Me.__BuildControl__control10()
            __ctrl.Add(completedItem)
        End Sub

        ''' <summary>
        ''' Builds the status filter and stores it in ddlStatus. ApplyStyleSheetSkin runs before the
        ''' ID and the other settings, so any stylesheet-theme skin acts only as a default that the
        ''' settings below override.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlddlStatus() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            Me.ddlStatus = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ddlStatus"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "width: 25%;")
            ' Browsers do not send a disabled select. On postback the list therefore keeps the
            ' selection restored from view state, which is the first item, E, unless code picks
            ' another. Script or server code must enable the list before the user can choose a
            ' stage.
            ctrl.Enabled = False
            ' The three items are added by this builder each time a page instance is created,
            ' before any view state is loaded.
            Me.__BuildControl__control7(ctrl.Items)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Show button. The AsyncPostBackTrigger on UpdatePanel1 names it, and it also
        ''' sits in UpdatePanel2's content, so a click posts back asynchronously instead of
        ''' reloading the page. Auto events are off, so any Click handler must be attached with
        ''' Handles or AddHandler; none is attached here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnShow() As Button
            Dim ctrl As Button = New Button()
            Me.btnShow = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnShow"
            ctrl.CssClass = "NewButton"
            ' The access keys h, s and o must stay in step with the Alt+H, Alt+S and Alt+O
            ' captions.
            ctrl.AccessKey = "h"
            ctrl.Text = "Show [Alt+H]"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 45px;" & vbCrLf & "                                        width: 100px; margin-bottom: 2px;")
            ' With submit behaviour off, the button renders as type button and posts back through
            ' client script, not as an ordinary form submit.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the button for held incidents. It has no access key and no trigger of its own. It
        ''' posts back asynchronously only because UpdatePanel2 treats its children as triggers.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnViewHold() As Button
            Dim ctrl As Button = New Button()
            Me.btnViewHold = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "btnViewHold"
            ctrl.CssClass = "NewButton"
            ctrl.Text = "Show All Holded Incidents"
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-left: 45px; width: 25%; margin-bottom: 2px;")
            ' Like btnShow, this button renders as type button and posts back through client
            ' script.
            ctrl.UseSubmitBehavior = False
            Return ctrl
        End Function

        ''' <summary>
        ''' First of three server-side header cells. The widths are shares of the table width: 13 +
        ''' 3 + 7 = 23 percent for these three cells together.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 13%; text-align: left")
            ctrl.ID = "thHOD"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                    Concerned HOD" & vbCrLf & "                                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Header cell for the cancel column. It holds only whitespace, so the column has no
        ''' caption text.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 3%; text-align: left;")
            ctrl.ID = "thCancel"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Header cell for the hold column, which also has no caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("th")
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 7%; text-align: left;")
            ctrl.ID = "thHold"
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the header template body. It is instantiated once each time the repeater builds
        ''' its items, before any item row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim hodCell As HtmlTableCell
            Dim cancelCell As HtmlTableCell
            Dim holdCell As HtmlTableCell
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The header template starts with a resource chunk and ends by closing thead and
            ' opening tbody. The three th cells carry IDs, so FindControl on the header item can
            ' reach them, but no field refers to them.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(14717, 1792, True))
            hodCell = Me.__BuildControl__control13()
            parser.AddParsedSubObject(hodCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            cancelCell = Me.__BuildControl__control14()
            parser.AddParsedSubObject(cancelCell)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            holdCell = Me.__BuildControl__control15()
            parser.AddParsedSubObject(holdCell)
            ' This literal ends the header row and opens tbody. Every item row that follows is
            ' therefore placed inside the table body, and the footer template has to close it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            </tr>" & vbCrLf & "                                        </thead>" & vbCrLf & "                                        <tbody>" & vbCrLf & "                                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            ' The three static strings and two bound strings interleave as static 0, bound 0,
            ' static 1, bound 1, static 2. The row number fills the first cell. The incident
            ' number opens the next cell, which also holds the hidden fields that follow.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                    <tr class=""RwData"">" & vbCrLf & "                                        <td class=""tblRwIndx"">" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control17
            Return ctrl
        End Function

        ''' <summary>
        ''' Fills the row number and the incident number when the item data-binds. DataItem is typed
        ''' as Object, so DataItem("IRC_INCIDNO") is a late-bound call by column name. It works only
        ''' for row objects that can be indexed by a string name, such as a DataRowView, and it
        ''' fails at bind time if the column is missing.
        ''' </summary>
        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            ' BindingContainer is the nearest naming container. That is the RepeaterItem only
            ' because this literal sits directly in the item template; wrapping it in another
            ' naming container would make this cast fail.
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' ItemIndex starts at zero, so the first row shows 1. Numbering follows the order of
            ' the data source and restarts on every bind.
            target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture))
            ' Convert.ToString turns a DBNull incident number into an empty string, so the cell is
            ' left blank instead of raising an error.
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("IRC_INCIDNO"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' First of six hidden inputs placed in the incident-number cell, each filled from one
        ''' column when the row binds. Every repeater item is a naming container, so the same ID
        ''' repeats on each row without clashing. The rendered ids and names carry the repeater and
        ''' item prefix.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidIncidentSlnoNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return ctrl
        End Function

        ''' <summary>
        ''' This handler runs only when the repeater is data-bound. On a postback where the items
        ''' are rebuilt from view state instead, it does not run, and the value comes back from view
        ''' state and the posted field.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' Convert.ToString turns a DBNull column into an empty string, so a row with no
            ' IRC_SLNO gets an empty hidden value instead of failing. The same holds for the other
            ' hidden fields in the row.
            target.Value = System.Convert.ToString(Container.DataItem("IRC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidpatientNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return ctrl
        End Function

        ''' <summary>
        ''' Same pattern as the other hidden fields, filled from the pt_no column.
        ''' </summary>
        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("pt_no"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidEmpNo"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return ctrl
        End Function

        ''' <summary>
        ''' Filled from the IRC_EMPALIAS column. A DBNull value gives an empty hidden value.
        ''' </summary>
        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("IRC_EMPALIAS"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidOther"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return ctrl
        End Function

        ''' <summary>
        ''' Filled from the IRC_OTHRDETAIL column.
        ''' </summary>
        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("IRC_OTHRDETAIL"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidConcHOD"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return ctrl
        End Function

        ''' <summary>
        ''' Filled from the IRC_CONCERNEDHOD column.
        ''' </summary>
        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("IRC_CONCERNEDHOD"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidHoldStatus"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return ctrl
        End Function

        ''' <summary>
        ''' Filled from ISCANCEL, the same column that decides the Hold or UnHold caption in
        ''' __DataBinding__control32.
        ''' </summary>
        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("ISCANCEL"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' The first static string closes the incident-number cell after the hidden fields and
        ''' opens the date cell. Bound string 0 is the date, static 1 moves to the location cell,
        ''' bound string 1 is the location, and static 2 closes that cell.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As DataBoundLiteralControl
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control24
            Return ctrl
        End Function

        Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' CDate needs a date value, so a DBNull IRD_DATE throws InvalidCastException out of
            ' the repeater's DataBind. The invariant culture and the 12-hour pattern give the same
            ' text on any server; for example, 14:05:09 renders as 02:05:09 PM.
            target.SetDataBoundString(0, System.Convert.ToString(CDate(Container.DataItem("IRD_DATE")).ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
            ' Unlike the date above, a DBNull location does not throw; Convert.ToString turns it
            ' into an empty cell.
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("HLC_LOCATION"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Label inside the ptno cell. It has no binding of its own and no text set here, so it
        ''' renders empty unless other code sets its Text for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As Label
            Dim ctrl As Label = New Label()
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblInvolved"
            Return ctrl
        End Function

        ''' <summary>
        ''' Server-side cell with the ID ptno, wrapped around lblInvolved. Because it is a server
        ''' control, code can reach it on each row with FindControl on the repeater item, just like
        ''' the label inside it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlTableCell
            Dim ctrl As HtmlTableCell = New HtmlTableCell("td")
            ctrl.TemplateControl = Me
            ctrl.ID = "ptno"
            Dim involvedLabel As Label
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            " & vbCrLf & "                                            "))
            involvedLabel = Me.__BuildControl__control26()
            parser.AddParsedSubObject(involvedLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Label in the incident-types cell. Like lblInvolved, it gets no text from this class.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As Label
            Dim ctrl As Label = New Label()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "lblIncidentTypes"
            Return ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As DataBoundLiteralControl
            ' There is one bound string. The status text sits between the close of the
            ' incident-types cell and the hidden status field.
            Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            ctrl.TemplateControl = Me
            ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            ")
            ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control28
            Return ctrl
        End Function

        Public Sub __DataBind__control28(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The status text mirrors the codes in ddlStatus. E and H map to their stage names,
            ' and every other code, including an unexpected one, shows as QA Verification
            ' Completed. Adding a stage means changing both this expression and the drop-down
            ' items.
            target.SetDataBoundString(0, System.Convert.ToString(IIf(Container.DataItem("INDSTATUS") = "E", "HOD Correction Pending", IIf(Container.DataItem("INDSTATUS") = "H", "QA Analysis Pending", "QA Verification Completed")), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Builds the hidden field that holds the row's raw status code next to the mapped caption,
        ''' so each row carries both the code and its caption.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidStatus"
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control29
            Return ctrl
        End Function

        Public Sub __DataBinding__control29(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' The hidden value is the code unchanged. An unexpected code such as X shows as QA
            ' Verification Completed in the visible text but still keeps X here.
            target.Value = System.Convert.ToString(Container.DataItem("INDSTATUS"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' One list is created per row, and each starts empty. Because every row's list is a
        ''' separate control, binding has to happen per item; no data source is set on it here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control30() As DropDownList
            Dim ctrl As DropDownList = New DropDownList()
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ' This list has no items until a data source with US_CODE and emc_name columns is
            ' bound to it. With AutoPostBack off, choosing a head does not post back; the choice
            ' only travels with a later postback.
            ctrl.ID = "ddlHOD"
            ctrl.AutoPostBack = False
            ctrl.DataValueField = "US_CODE"
            ctrl.DataTextField = "emc_name"
            ctrl.CssClass = "dpdown"
            Return ctrl
        End Function

        ''' <summary>
        ''' Every row gets a Cancel button with the same classes. The element ids differ per item,
        ''' so the btCancel class is what all rows' cancel buttons have in common.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control31() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            ctrl.TemplateControl = Me
            ' Because the type is button, clicking never submits the form by itself, and no
            ' ServerClick handler is attached here.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnCancel"
            ' The caption is fixed here, unlike the Hold button's caption, which comes from the
            ' data.
            ctrl.Value = "Cancel"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton btCancel")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 1px; width: 90%;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the Hold button for a row. It has no Value until the row binds, so an item that
        ''' is never data-bound shows an empty button.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control32() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnHold"
            ' Both buttons in a row share NewButton, so the btHold class is what sets these apart
            ' from the btCancel buttons.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton btHold")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin-top: 1px; width: 90%;")
            AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control32
            Return ctrl
        End Function

        Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputButton = CType(sender, HtmlInputButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            ' A row whose ISCANCEL is H gets an UnHold button. Any other value, empty included,
            ' gets Hold. hidHoldStatus carries the same ISCANCEL value for the row.
            target.Value = System.Convert.ToString(IIf(Container.DataItem("ISCANCEL") = "H", "UnHold", "Hold"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template, run once per data row. Controls are added in output order, giving ten
        ''' cells per row: row number, incident number with six hidden fields, date, location, ptno,
        ''' incident types, status with its hidden code, HOD list, Cancel and Hold. A cell added or
        ''' moved here needs a matching change in the header template to keep the columns aligned.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = Me.__BuildControl__control17()
            Dim incidentTypesLabel As Label
            Dim statusLiteral As DataBoundLiteralControl
            Dim statusHidden As HtmlInputHidden
            Dim hodList As DropDownList
            Dim cancelButton As HtmlInputButton
            Dim holdButton As HtmlInputButton
            Dim slnoHidden As HtmlInputHidden
            Dim patientHidden As HtmlInputHidden
            Dim empHidden As HtmlInputHidden
            Dim otherHidden As HtmlInputHidden
            Dim concHodHidden As HtmlInputHidden
            Dim holdStatusHidden As HtmlInputHidden
            Dim dateLocationLiteral As DataBoundLiteralControl
            Dim involvedCell As HtmlTableCell
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(rowStart)
            slnoHidden = Me.__BuildControl__control18()
            parser.AddParsedSubObject(slnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            patientHidden = Me.__BuildControl__control19()
            parser.AddParsedSubObject(patientHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            empHidden = Me.__BuildControl__control20()
            parser.AddParsedSubObject(empHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            otherHidden = Me.__BuildControl__control21()
            parser.AddParsedSubObject(otherHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            concHodHidden = Me.__BuildControl__control22()
            parser.AddParsedSubObject(concHodHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            holdStatusHidden = Me.__BuildControl__control23()
            parser.AddParsedSubObject(holdStatusHidden)
            ' No whitespace literal follows the last hidden field, because this literal's first
            ' static string starts with its own line break.
            dateLocationLiteral = Me.__BuildControl__control24()
            parser.AddParsedSubObject(dateLocationLiteral)
            involvedCell = Me.__BuildControl__control25()
            parser.AddParsedSubObject(involvedCell)
            ' Opens the incident-types cell with wrapping styles, so long text breaks inside the
            ' cell instead of widening the table.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <td style=""white-space: normal; word-wrap: break-word; word-break: break-word;"">" & vbCrLf & "                                            " & vbCrLf & "                                            "))
            incidentTypesLabel = Me.__BuildControl__control27()
            parser.AddParsedSubObject(incidentTypesLabel)
            statusLiteral = Me.__BuildControl__control28()
            parser.AddParsedSubObject(statusLiteral)
            statusHidden = Me.__BuildControl__control29()
            parser.AddParsedSubObject(statusHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td class=""classhod"">" & vbCrLf & "                                            "))
            hodList = Me.__BuildControl__control30()
            parser.AddParsedSubObject(hodList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            cancelButton = Me.__BuildControl__control31()
            parser.AddParsedSubObject(cancelButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                            "))
            holdButton = Me.__BuildControl__control32()
            parser.AddParsedSubObject(holdButton)
            ' Closes the Hold cell and the row. The next item's first static string then opens a
            ' new row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                    </tr>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' The footer closes the tbody that the header template opens, plus the enclosing table, so
        ''' the header and footer templates must change together. A bound empty list still renders
        ''' both, which gives an empty table body.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control33(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </tbody> </table>" & vbCrLf & "                                "))
        End Sub

        ''' <summary>
        ''' Builds the repeater and stores it in RptrPendinglist. Only header, item and footer
        ''' templates are set, so every row uses the item template and nothing is placed between
        ''' rows. No data source is set here; rows appear only after code supplies one and calls
        ''' DataBind.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRptrPendinglist() As Repeater
            Dim ctrl As Repeater = New Repeater()
            Me.RptrPendinglist = ctrl
            ctrl.TemplateControl = Me
            ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control16))
            ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control33))
            ctrl.ID = "RptrPendinglist"
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of UpdatePanel1: the repeater wrapped in the DivPatLst div, which is plain HTML
        ''' with a fixed id.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim pendingRepeater As Repeater
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div id=""DivPatLst"" style=""width: 100%;"">" & vbCrLf & "                            "))
            pendingRepeater = Me.__BuildControlRptrPendinglist()
            parser.AddParsedSubObject(pendingRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control35() As AsyncPostBackTrigger
            ' The trigger finds the button by ID. If btnShow is renamed without changing this
            ' string, UpdatePanel1 throws when it resolves its triggers.
            Dim trigger As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            trigger.ControlID = "btnShow"
            Return trigger
        End Function

        ''' <summary>
        ''' Fills UpdatePanel1's trigger list with its single trigger, the one for btnShow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control34(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim showTrigger As AsyncPostBackTrigger = Me.__BuildControl__control35()
            __ctrl.Add(showTrigger)
        End Sub

        ''' <summary>
        ''' Builds the inner panel and stores it in UpdatePanel1. It is created from inside
        ''' UpdatePanel2's content template, so it exists only once the outer template has been
        ''' instantiated. Its trigger list is filled after the ID is set.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            ctrl.ID = "UpdatePanel1"
            Me.__BuildControl__control34(ctrl.Triggers)
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds btnSave. HtmlInputButton has no AccessKey property, so accesskey s is set as a
        ''' plain attribute. With type button and no ServerClick handler attached here, a click does
        ''' nothing on the server by itself.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnSave = ctrl
            ctrl.TemplateControl = Me
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "btnSave"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ctrl.Value = "Save [Alt+S]"
            CType(ctrl, IAttributeAccessor).SetAttribute("accesskey", "s")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100px;")
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds a div whose content is only whitespace. Its display none style keeps it out of
        ''' view until script changes that style.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivconfirmation() As HtmlGenericControl
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divconfirmation = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "divconfirmation"
            CType(ctrl, IAttributeAccessor).SetAttribute("title", "Confirmation")
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "confirmation ")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Content of UpdatePanel2, in output order: a resource chunk, the filter bar, another
        ''' chunk, UpdatePanel1, a third chunk, btnSave, a plain Close button, the confirmation div
        ''' and a closing chunk. The chunks lie end to end in the resource: 17037 + 482 = 17519,
        ''' 17519 + 260 = 17779 and 17779 + 527 = 18306.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim reqOrAprLabel As HtmlGenericControl
            Dim listPanel As UpdatePanel
            Dim saveButton As HtmlInputButton
            Dim confirmationDiv As HtmlGenericControl
            Dim dateLabel As HtmlGenericControl
            Dim fromText As HtmlInputText
            Dim toLabel As HtmlGenericControl
            Dim toText As HtmlInputText
            Dim statusLabel As HtmlGenericControl
            Dim statusList As DropDownList
            Dim showButton As Button
            Dim viewHoldButton As Button
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(16509, 528, True))
            reqOrAprLabel = Me.__BuildControlLalReqOrApr()
            parser.AddParsedSubObject(reqOrAprLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            dateLabel = Me.__BuildControllbldate()
            parser.AddParsedSubObject(dateLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            fromText = Me.__BuildControltxtReqFrom()
            parser.AddParsedSubObject(fromText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            toLabel = Me.__BuildControlLabel1()
            parser.AddParsedSubObject(toLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            toText = Me.__BuildControltxtReqTo()
            parser.AddParsedSubObject(toText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            statusLabel = Me.__BuildControllblStatus()
            parser.AddParsedSubObject(statusLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            statusList = Me.__BuildControlddlStatus()
            parser.AddParsedSubObject(statusList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            showButton = Me.__BuildControlbtnShow()
            parser.AddParsedSubObject(showButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            viewHoldButton = Me.__BuildControlbtnViewHold()
            parser.AddParsedSubObject(viewHoldButton)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17037, 482, True))
            listPanel = Me.__BuildControlUpdatePanel1()
            parser.AddParsedSubObject(listPanel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17519, 260, True))
            saveButton = Me.__BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            ' The Close button is plain markup, not a server control, so no field refers to it and
            ' server code cannot change it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <button type=""button"" id=""btnwindowClose"" class=""NewButton"" style=""width:100px;"" accesskey=""o"">" & vbCrLf & "                    Close [Alt+O]</button>" & vbCrLf & "            </div>" & vbCrLf & "            "))
            confirmationDiv = Me.__BuildControldivconfirmation()
            parser.AddParsedSubObject(confirmationDiv)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(17779, 527, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel2 = ctrl
            ' UpdatePanel2 keeps the default update mode and treats its children as triggers. Any
            ' postback control inside it, btnViewHold included, therefore posts back
            ' asynchronously and redraws the filter bar together with the nested list.
            ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            ctrl.ID = "UpdatePanel2"
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the single server form and stores it in frmEmrreqAproval. Inside it come the
        ''' ScriptManager, updateProgress1, a resource chunk and then UpdatePanel2, which holds
        ''' every other server control in the form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlfrmEmrreqAproval() As HtmlForm
            Dim ctrl As HtmlForm = New HtmlForm()
            Me.frmEmrreqAproval = ctrl
            ctrl.ID = "frmEmrreqAproval"
            Dim scriptManager As ScriptManager
            Dim progress As UpdateProgress
            Dim mainPanel As UpdatePanel
            Dim parser As IParserAccessor = CType(ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            scriptManager = Me.__BuildControlScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            progress = Me.__BuildControlupdateProgress1()
            parser.AddParsedSubObject(progress)
            ' This chunk starts at 18306 and is 764 long, so it ends at 18306 + 764 = 19070. It
            ' renders before UpdatePanel2, yet its offset comes after every chunk used inside that
            ' panel, so offsets follow the order of the resource, not the order of the output.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(18306, 764, True))
            mainPanel = Me.__BuildControlUpdatePanel2()
            parser.AddParsedSubObject(mainPanel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return ctrl
        End Function

        ''' <summary>
        ''' Builds the whole page in output order: the doctype and html opening, Head1, the body
        ''' opening, the form and the closing tags. __ctrl is the page itself, passed in by
        ''' FrameworkInitialize.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As ns_incidentpendinglist_aspx)
            ' Culture is set before any control is created, so the CurrentCulture conversions
            ' during binding use the request's culture.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The literal begins with two line breaks, so the response starts with blank lines
            ' before the doctype.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlfrmEmrreqAproval()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call runs first. The string resource pointer and the control tree below are
            ' set up after it.
            MyBase.FrameworkInitialize()
            ' The resource pointer has to be set before the tree is built, because the
            ' resource-based literals and the head renderer read from it.
            Me.SetStringResourcePointer(ns_incidentpendinglist_aspx.__stringResource, 0)
            ' Builds every control in the tree and stores each named control in its field on
            ' NS_PendingList. Those fields are therefore filled before Init runs.
            Me.__BuildControlTree(Me)
            ' Both the markup file and its code file are registered as file dependencies of the
            ' response.
            Me.AddWrappedFileDependencies(ns_incidentpendinglist_aspx.__fileDependencies)
            ' Validation is switched on after the tree is built. Form and query values are checked
            ' when they are first read, so markup-like text in any field raises
            ' HttpRequestValidationException before the page's code sees it. This includes
            ' CallFrom, which is read while the head renders.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' View state validation takes this value into account, so view state posted back from
            ' a page with a different value is rejected.
            Return 1008852343
        End Function

        ''' <summary>
        ''' The whole page life cycle for the request, including FrameworkInitialize and the tree
        ''' build, runs inside this base call.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
