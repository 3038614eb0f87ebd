' Builds the MoneyNet page's control tree on top of its base page. It selects the HelpDesk master
' page and a theme, then fills the master's CPH_HelpDesk region with a MultiView holding one View.
' That View contains a div with six auto-posting radio buttons that share one group.
' FrameworkInitialize starts the chain, but the region's content is registered as a template, so
' its builders run only when the master instantiates it. Each builder stores the control it
' creates in the matching page member before returning it, so page code can reach those controls.
' The dependency list is computed once per type and shared by all instances.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class moneynet_aspx
        Inherits Global.MoneyNet

        ''' <summary>
        ''' Shared across every instance, so the dependency list below is built only by the first
        ''' page object constructed.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the wrapped form of the eight paths, which FrameworkInitialize re-registers on
        ''' each request.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set before the shared setup so every instance reports the same virtual path.
            Me.AppRelativeVirtualPath = "~/MoneyNet.aspx"
            If Not __initialized Then
                ' A bound of 7 gives eight slots, indexes 0 to 7, and each one is filled below.
                Dim dependencies As String() = New String(7) {}
                dependencies(0) = "~/MoneyNet.aspx"
                dependencies(1) = "~/HelpDesk.master"
                dependencies(2) = "~/HelpDesk.master.vb"
                dependencies(3) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(4) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(5) = "~/UserControls/VerticalMenu.ascx"
                dependencies(6) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(7) = "~/MoneyNet.aspx.vb"
                ' Once this runs and the flag is set, later constructions skip the whole block and
                ' reuse the stored result.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds and is assigned again on every construction, not only
            ' inside the one-time block.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off name-based wiring of page events, so handlers such as
        ''' Page_Load run only if they are attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Creates one radio button and returns it to __BuildControluxMain, which places it in the
        ''' markup. The other five builders follow the same steps with a different member, ID and
        ''' caption.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControluxManageReceipient() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxManageReceipient = ctrl
            ' The skin is applied before the properties below, so the values set here override any
            ' the skin supplies.
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxManageReceipient"
            ctrl.Text = "Add Receipient"
            ' The class goes through the attribute accessor rather than the CssClass property.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ' All six buttons use group "A", so the browser lets only one of them be checked at a
            ' time.
            ctrl.GroupName = "A"
            ' Changing the selection submits the form at once, which lets page code react on that
            ' postback.
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxManageReceipientBank() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxManageReceipientBank = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxManageReceipientBank"
            ctrl.Text = "Add Receipient Bank"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ctrl.GroupName = "A"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxConfirmBeneficiary() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxConfirmBeneficiary = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxConfirmBeneficiary"
            ctrl.Text = "Confirm Beneficiary"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ctrl.GroupName = "A"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMakePayment() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxMakePayment = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxMakePayment"
            ' The caption differs from the ID, so code that looks controls up must use the ID, not
            ' the visible text.
            ctrl.Text = "Money Net Transfer"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ctrl.GroupName = "A"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxTransferHistory() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxTransferHistory = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxTransferHistory"
            ctrl.Text = "Money Net Transfer Transactions"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ctrl.GroupName = "A"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxDeleteBeneficiary() As RadioButton
            Dim ctrl As RadioButton = New RadioButton()
            Me.uxDeleteBeneficiary = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "uxDeleteBeneficiary"
            ctrl.Text = "Delete Beneficiary"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "radio")
            ctrl.GroupName = "A"
            ctrl.AutoPostBack = True
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMain() As HtmlGenericControl
            ' A server-side div, so uxMain can be shown, hidden or changed from code as a single
            ' block.
            Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.uxMain = ctrl
            ctrl.ID = "uxMain"
            Dim parser As IParserAccessor = ctrl
            ' Literal markup and controls are added in document order, which is the order they
            ' render. Each radio button ends up in its own row and column div.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    <fieldset>" & vbCrLf & "                        <legend>Money Net Transfer</legend>" & vbCrLf & "                    </fieldset>" & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxManageReceipient())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxManageReceipientBank())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxConfirmBeneficiary())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxMakePayment())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxTransferHistory())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    <div class=""row"">" & vbCrLf & "                        <div class=""col-lg-3"">" & vbCrLf & "                            "))
            parser.AddParsedSubObject(Me.__BuildControluxDeleteBeneficiary())
            ' Closes the last row. The fieldset opened in the first literal is closed before any
            ' button, so the legend stands alone above them.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            " & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxMoneyNetView() As View
            ' The only View in the MultiView. Whether it shows depends on the MultiView's active
            ' index.
            Dim ctrl As View = New View()
            Me.uxMoneyNetView = ctrl
            ctrl.ID = "uxMoneyNetView"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""account-main"">" & vbCrLf & "                "))
            parser.AddParsedSubObject(Me.__BuildControluxMain())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControluxHelpDeskMV() As MultiView
            Dim ctrl As MultiView = New MultiView()
            Me.uxHelpDeskMV = ctrl
            ' Links the MultiView to this page as its template owner.
            ctrl.TemplateControl = Me
            ctrl.ID = "uxHelpDeskMV"
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            parser.AddParsedSubObject(Me.__BuildControluxMoneyNetView())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            ' No ActiveViewIndex is set here, and by default a MultiView renders no view until
            ' code selects one.
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControluxHelpDeskMV())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As moneynet_aspx)
            ' Master page and theme are set here, during FrameworkInitialize, which is early
            ' enough for ASP.NET to honour them.
            __ctrl.Title = ""
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            ' Only this delegate is stored now; the MultiView tree is built when the master's
            ' placeholder instantiates the template.
            Me.AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            ' Markup outside a content region on a master-based page is only whitespace, added
            ' here as a literal.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base setup runs first, then the tree is built, then the stored dependencies are
            ' attached.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query and cookie values are checked when they
            ' are read.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns the same constant on each call.
            Return 1269315636
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Passes the request straight to the base page pipeline, which in turn calls
            ' FrameworkInitialize.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
