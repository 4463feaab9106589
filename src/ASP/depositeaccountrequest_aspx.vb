' Builds the server control tree for a deposit account request form and places it in the
' "CPH_HelpDesk" placeholder of the HelpDesk master page. The constructor does shared one-time
' setup: it reads a string resource and builds a list of file dependencies. FrameworkInitialize
' then points the page at that resource, builds the tree and registers the dependencies.
' BuildControlTree sets the master page and theme, and it registers BuildHelpDeskContent as the
' content template. That method joins raw HTML literals with controls returned by the Build
' functions; each stores its control in an inherited field so page logic can read it and toggle
' it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP

    ''' <summary>
    ''' Serves requests for ~/DepositeAccountRequest.aspx and inherits the control fields and event
    ''' logic from DepositeAccountRequest. Implementing IRequiresSessionState makes the runtime load
    ''' session state with read and write access for each request.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope>
    Public Class depositeaccountrequest_aspx
        Inherits Global.DepositeAccountRequest
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by all instances; it becomes True after the first constructor run, so the
        ''' resource read and the dependency list happen once per application domain rather than
        ''' once per request.
        ''' </summary>
        Private Shared initialized As Boolean
        ''' <summary>
        ''' Holds the string resource whose text feeds CreateResourceBasedLiteralControl;
        ''' FrameworkInitialize must point the page at it before any resource-based literal is
        ''' built.
        ''' </summary>
        Private Shared stringResource As Object
        ''' <summary>
        ''' Wrapped list of source files whose changes invalidate this page; it is built once and
        ''' then passed to AddWrappedFileDependencies by every instance.
        ''' </summary>
        Private Shared fileDependencies As Object

        <DebuggerNonUserCode>
        Public Sub New()
            ' Gives the page its app-relative path, which is what "~" paths such as the master
            ' page and the user controls resolve against.
            Me.AppRelativeVirtualPath = "~/DepositeAccountRequest.aspx"
            If Not initialized Then
                stringResource = Me.ReadStringResource()
                ' VB declares arrays by upper bound, so (9) gives ten slots, indexes 0 through 9,
                ' and each one is filled below. Adding a dependency means raising the bound as
                ' well.
                Dim dependencies(9) As String
                dependencies(0) = "~/UserControls/VerticalMenu.ascx"
                dependencies(1) = "~/HelpDesk.master"
                dependencies(2) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(3) = "~/DepositeAccountRequest.aspx.vb"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(6) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
                dependencies(7) = "~/DepositeAccountRequest.aspx"
                dependencies(8) = "~/UserControls/PelraviaDatePicker.ascx"
                dependencies(9) = "~/HelpDesk.master.vb"
                ' Converts the path array into the shared form that FrameworkInitialize later
                ' hands to AddWrappedFileDependencies.
                fileDependencies = GetWrappedFileDependencies(dependencies)
                initialized = True
            End If
            ' Sits outside the one-time block, so it runs on every construction and sets
            ' Server.ScriptTimeout, in seconds, for each request.
            Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off automatic wiring of Page_Load-style methods by name. Handlers
        ''' in the base class run only if they are attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode>
        Private Function BuildUxMessageInfo() As Label
            Dim ctrl As New Label()
            uxMessageInfo = ctrl
            ctrl.TemplateControl = Me
            ' The theme's stylesheet skin is applied before the explicit properties, so the values
            ' set after it take precedence over the skin.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxMessageInfo"
            ctrl.Text = "Label"
            ctrl.Visible = False
            ctrl.Font.Bold = True
            ctrl.ForeColor = System.Drawing.Color.Red
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxLoanTypeLiteral() As Literal
            Dim ctrl As New Literal()
            uxLoanTypeLiteral = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "uxLoanTypeLiteral"
            ctrl.Text = "Deposit Type:"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDepositeTypeSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDepositeTypeItems(items As ListItemCollection)
            items.Add(BuildDepositeTypeSelectItem())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxDepositeType() As DropDownList
            Dim ctrl As New DropDownList()
            uxDepositeType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxDepositeType"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = True
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            ctrl.AutoPostBack = True
            BuildDepositeTypeItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLiteral1() As Literal
            Dim ctrl As New Literal()
            Literal1 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Literal1"
            ctrl.Text = "Currency :"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildCurrencyTypeSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildCurrencyTypeItems(items As ListItemCollection)
            items.Add(BuildCurrencyTypeSelectItem())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxCurrencyType() As DropDownList
            Dim ctrl As New DropDownList()
            uxCurrencyType = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCurrencyType"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = True
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            ctrl.AutoPostBack = True
            BuildCurrencyTypeItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLiteral2() As Literal
            Dim ctrl As New Literal()
            Literal2 = ctrl
            ctrl.ID = "Literal2"
            ctrl.Text = "Account Statement Frequency :"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAccFreqLabelCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            ' Attributes set through IAttributeAccessor are rendered as written, just like
            ' attributes typed in markup.
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left; width: 250px")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildLiteral2())
            parser.AddParsedSubObject(New LiteralControl("<span style=""color: red"">*</span>" & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAccFreqSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildAccFreqItems(items As ListItemCollection)
            items.Add(BuildAccFreqSelectItem())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxAccStatementFrequency() As DropDownList
            Dim ctrl As New DropDownList()
            uxAccStatementFrequency = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxAccStatementFrequency"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = True
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            BuildAccFreqItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildAccFreqValueCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxAccStatementFrequency())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildAccFreqCells(cells As HtmlTableCellCollection)
            cells.Add(BuildAccFreqLabelCell())
            cells.Add(BuildAccFreqValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxAccFreqRow() As HtmlTableRow
            Dim row As New HtmlTableRow()
            uxAccFreqRow = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.ID = "uxAccFreqRow"
            row.Visible = False
            BuildAccFreqCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLiteral5() As Literal
            Dim ctrl As New Literal()
            Literal5 = ctrl
            ctrl.ID = "Literal5"
            ctrl.Text = "Link Checking Account:"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLinkAccLabelCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left; width: 250px")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildLiteral5())
            parser.AddParsedSubObject(New LiteralControl("<span style=""color: red"">*</span>" & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLinkAccSelectItem() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Selected = True
            item.Text = "Select"
            Return item
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildLinkAccItems(items As ListItemCollection)
            items.Add(BuildLinkAccSelectItem())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxLinkCheckingAccount() As DropDownList
            Dim ctrl As New DropDownList()
            uxLinkCheckingAccount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxLinkCheckingAccount"
            ctrl.CssClass = "form-control"
            ctrl.CausesValidation = True
            ctrl.EnableTheming = True
            ctrl.Font.Bold = True
            ctrl.AppendDataBoundItems = True
            BuildLinkAccItems(ctrl.Items)
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLinkAccValueCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxLinkCheckingAccount())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildLinkAccCells(cells As HtmlTableCellCollection)
            cells.Add(BuildLinkAccLabelCell())
            cells.Add(BuildLinkAccValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxLinkAccRow() As HtmlTableRow
            Dim row As New HtmlTableRow()
            uxLinkAccRow = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.ID = "uxLinkAccRow"
            row.Visible = False
            BuildLinkAccCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPeriodLabelCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Period in Months:<span style=""color: red"">*</span>" & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxPeriodInMonths() As TextBox
            Dim ctrl As New TextBox()
            uxPeriodInMonths = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "form-control"
            ctrl.ID = "uxPeriodInMonths"
            ctrl.MaxLength = 3
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildPeriodValueCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxPeriodInMonths())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildPeriodCells(cells As HtmlTableCellCollection)
            cells.Add(BuildPeriodLabelCell())
            cells.Add(BuildPeriodValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxPeriodRow() As HtmlTableRow
            Dim row As New HtmlTableRow()
            uxPeriodRow = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.ID = "uxPeriodRow"
            row.Visible = False
            BuildPeriodCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDepAmountLabelCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Deposit Amount:<span style=""color: red"">*</span>" & vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxDepositAmount() As TextBox
            Dim ctrl As New TextBox()
            uxDepositAmount = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "form-control"
            ctrl.ID = "uxDepositAmount"
            ctrl.MaxLength = 20
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildDepAmountValueCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxDepositAmount())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildDepAmountCells(cells As HtmlTableCellCollection)
            cells.Add(BuildDepAmountLabelCell())
            cells.Add(BuildDepAmountValueCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxDepAmountRow() As HtmlTableRow
            Dim row As New HtmlTableRow()
            uxDepAmountRow = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.ID = "uxDepAmountRow"
            row.Visible = False
            BuildDepAmountCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildLiteral3() As Literal
            Dim ctrl As New Literal()
            Literal3 = ctrl
            ctrl.TemplateControl = Me
            ctrl.ID = "Literal3"
            ctrl.Text = "Remarks :"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxRemarks() As TextBox
            Dim ctrl As New TextBox()
            uxRemarks = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.CssClass = "form-control"
            ctrl.ID = "uxRemarks"
            ctrl.Width = New Unit(600.0, UnitType.Pixel)
            CType(ctrl, IAttributeAccessor).SetAttribute("Style", "margin-bottom: -15px;")
            ctrl.TextMode = TextBoxMode.MultiLine
            ctrl.MaxLength = 500
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxChequeBookrequired() As CheckBox
            Dim ctrl As New CheckBox()
            uxChequeBookrequired = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxChequeBookrequired"
            ctrl.Text = "Is Check Book Required?"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildChequebookCell() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            cell.ColSpan = 2
            CType(cell, IAttributeAccessor).SetAttribute("class", "bold")
            CType(cell, IAttributeAccessor).SetAttribute("style", "text-align: left; width: 200px")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxChequeBookrequired())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Return cell
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildChequebookCells(cells As HtmlTableCellCollection)
            cells.Add(BuildChequebookCell())
        End Sub

        <DebuggerNonUserCode>
        Private Function BuildUxChequebookRow() As HtmlTableRow
            Dim row As New HtmlTableRow()
            uxChequebookRow = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            row.ID = "uxChequebookRow"
            row.Visible = False
            BuildChequebookCells(row.Cells)
            Return row
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxSave() As Button
            Dim ctrl As New Button()
            uxSave = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxSave"
            ctrl.CssClass = "btn btn-default"
            ctrl.Text = "Submit"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxUpdate() As Button
            Dim ctrl As New Button()
            uxUpdate = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxUpdate"
            ctrl.CssClass = "btn btn-default"
            ctrl.Text = "Update"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxDelete() As Button
            Dim ctrl As New Button()
            uxDelete = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxDelete"
            ctrl.CssClass = "btn btn-default"
            ctrl.CausesValidation = False
            ctrl.Text = "Delete"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Function BuildUxCancel() As Button
            Dim ctrl As New Button()
            uxCancel = ctrl
            ctrl.TemplateControl = Me
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxCancel"
            ctrl.CssClass = "btn btn-default"
            ctrl.CausesValidation = False
            ctrl.Text = "Cancel"
            Return ctrl
        End Function

        <DebuggerNonUserCode>
        Private Sub BuildHelpDeskContent(container As Control)
            Dim parser As IParserAccessor = container
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(BuildUxMessageInfo())
            ' Inserts markup read from the page's string resource at the given offset and length.
            ' This only works because FrameworkInitialize set the resource pointer before the tree
            ' was built.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 537, True))
            parser.AddParsedSubObject(BuildUxLoanTypeLiteral())
            ' Closes the deposit type label cell and opens its value cell, so the dropdown that
            ' follows lands in the second column.
            parser.AddParsedSubObject(New LiteralControl("<span" & vbCrLf & "                                        style=""color: #ff0000"" __designer:mapid=""22"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxDepositeType())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr class=""bg1"">" & vbCrLf & "                                <td class=""bold"" style=""text-align: left; width: 200px"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildLiteral1())
            parser.AddParsedSubObject(New LiteralControl("<span style=""color: red"">*</span>" & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxCurrencyType())
            ' Ends the currency row with </tr>, so the server-built rows that follow slot in as
            ' whole rows of the same table.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            " & vbCrLf & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildUxAccFreqRow())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildUxLinkAccRow())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildUxPeriodRow())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildUxDepAmountRow())
            ' The remarks row is static markup rather than a server row, so it is always rendered
            ' and cannot be hidden as a unit.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr class=""bg2"">" & vbCrLf & "                                <td class=""bold"" style=""text-align: left; width: 200px"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildLiteral3())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""text-align: left"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxRemarks())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td></td>" & vbCrLf & "                            </tr>" & vbCrLf & "                            "))
            parser.AddParsedSubObject(BuildUxChequebookRow())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            <tr class=""bg2"">" & vbCrLf & vbCrLf & "                                <td colspan=""2"" style=""text-align: right;"">" & vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxSave())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxUpdate())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxDelete())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            parser.AddParsedSubObject(BuildUxCancel())
            ' Closes the button cell, the table, and the surrounding div and fieldset wrappers
            ' opened earlier in this content.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                    </div>" & vbCrLf & "                </fieldset>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Private Sub BuildControlTree(target As depositeaccountrequest_aspx)
            target.Title = ""
            target.MasterPageFile = "~/HelpDesk.master"
            target.Theme = "bank_theme1"
            InitializeCulture()
            ' Registers BuildHelpDeskContent as the template for the master's "CPH_HelpDesk"
            ' placeholder. The method runs when the master instantiates its content, not at this
            ' point.
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf BuildHelpDeskContent)))
            Dim parser As IParserAccessor = target
            ' The page itself holds only whitespace; all visible content arrives through the
            ' content template.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(stringResource, 0)
            BuildControlTree(Me)
            AddWrappedFileDependencies(fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked for
            ' markup-like input when they are first read.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1014295107
        End Function

        <DebuggerNonUserCode>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
