Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class pharmacystore_pomultiapproval_aspx
        Inherits Global.PharmacyStore_POMultiApproval
        Implements System.Web.SessionState.IRequiresSessionState

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/PharmacyStore/POMultiApproval.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/PharmacyStore/POMultiApproval.aspx"
                dependencies(1) = "~/PharmacyStore/POMultiApproval.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim __ctrl As HtmlTitle = New HtmlTitle()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Purchase Order Approval"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink = New HtmlLink()
            __ctrl.Href = "../CSS/jquery-DT-pagination.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim __ctrl As HtmlHead = New HtmlHead("head")
            Me.Head1 = __ctrl
            __ctrl.ID = "Head1"
            Dim __ctrl1 As HtmlTitle = Me.__BuildControl__control2()
            Dim __ctrl2, __ctrl3, __ctrl4, __ctrl5 As HtmlLink
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control3()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControl__control4()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControl__control5()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control6()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl.SetRenderMethodDelegate(AddressOf Me.__RenderHead1)
            Return __ctrl
        End Function

        Private Sub __RenderHead1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 0, 349, True)
            parameterContainer.Controls(3).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 349, 283, True)
            parameterContainer.Controls(4).RenderControl(__w)
            Me.WriteUTF8ResourceString(__w, 632, 4961, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 5593, 3818, True)
            __w.Write(Session("StoreCounter"))
            Me.WriteUTF8ResourceString(__w, 9411, 2234, True)
            __w.Write(Session("HoCode"))
            Me.WriteUTF8ResourceString(__w, 11645, 2762, True)
            __w.Write(Session("HoCode"))
            __w.Write("';" & vbCrLf & "                var QtyDecimal = '")
            __w.Write(QtyDecimal)
            __w.Write("'" & vbCrLf & "                var RateRound = '")
            __w.Write(invdecimal)
            Me.WriteUTF8ResourceString(__w, 14407, 1735, True)
            __w.Write(QtyDecimal)
            __w.Write("'" & vbCrLf & "                var RateRound = '")
            __w.Write(invdecimal)
            Me.WriteUTF8ResourceString(__w, 16142, 15237, True)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager2() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager2 = __ctrl
            __ctrl.ID = "ScriptManager2"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"" style=""margin-top: 7%; position: absolute; width: 87%;" & vbCrLf & "                    margin-left: 6%;"">" & vbCrLf & "                    Processing.. Please Wait..." & vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control7))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtFrmDate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtFrmDate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('txtFrmDate', 'ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 6em;")
            __ctrl.ID = "txtFrmDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtToDate() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtToDate = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("onclick", "javascript: NewCal('txtToDate', 'ddmmyyyy')")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 6em;")
            __ctrl.ID = "txtToDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtSupplier() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtSupplier = __ctrl
            __ctrl.ID = "txtSupplier"
            CType(__ctrl, IAttributeAccessor).SetAttribute("autofocus", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "Off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "divDicEnable")
            CType(__ctrl, IAttributeAccessor).SetAttribute("placeholder", "Supplier")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSuCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSuCode = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSuCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidIGSTsupplier() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidIGSTsupplier = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidIGSTsupplier"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidSupplierGSTtin() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidSupplierGSTtin = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSupplierGSTtin"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlspnStoreselect() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.spnStoreselect = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "spnStoreselect"
            __ctrl.Visible = False
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2, __ctrl3, __ctrl4 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl1 = Me.__BuildControltxtSupplier()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControlhidSuCode()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl3 = Me.__BuildControlhidIGSTsupplier()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl4 = Me.__BuildControlhidSupplierGSTtin()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkUnderLimit() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.chkUnderLimit = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkUnderLimit"
            __ctrl.Text = " Under my limit"
            __ctrl.Checked = True
            __ctrl.CssClass = "classlimit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkAboveLimit() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.chkAboveLimit = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkAboveLimit"
            __ctrl.Text = "Above my limit"
            __ctrl.CssClass = "classlimit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlchkAll() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            Me.chkAll = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkAll"
            __ctrl.Text = "All Pending"
            __ctrl.CssClass = "classlimit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSearchBtn() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.SearchBtn = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "SearchBtn"
            __ctrl.Value = "Search"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblCapApproval() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("span")
            Me.lblCapApproval = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "lblText")
            __ctrl.ID = "lblCapApproval"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl("Approval Max Limit"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblTotalData() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.lblTotalData = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "lblTotalData")
            __ctrl.ID = "lblTotalData"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidApprRights() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidApprRights = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidApprRights"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhidUserLevel() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidUserLevel = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidUserLevel"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "")
            __ctrl.ID = "chkAppDetl"
            __ctrl.CssClass = "chkAll"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "")
            __ctrl.ID = "chkRejectAll"
            __ctrl.CssClass = "chkRejectAll"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim __ctrl1, __ctrl2 As CheckBox
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(31379, 3069, True))
            __ctrl1 = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34448, 275, True))
            __ctrl2 = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(34723, 511, True))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                <body>" & vbCrLf & "                                    <tr style=""cursor: pointer !important;"">" & vbCrLf & "                                        <td style=""width: 3%; text-align: right; padding-right: .5em;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control13
            Return __ctrl
        End Function

        Public Sub __DataBind__control13(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidpocslno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return __ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("POC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(7, 6)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td title='")
            __ctrl.SetStaticString(4, "' style=""width: 10%;"">" & vbCrLf & "                                            <div class=""overflowEllipsis"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(5, vbCrLf & "                                            </div>" & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(6, vbCrLf & "                                        </td>" & vbCrLf & "                                       " & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                         ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control15
            Return __ctrl
        End Function

        Public Sub __DataBind__control15(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("PO_NO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(If(IsDBNull(Container.DataItem("POD_DATE")), "", Container.DataItem("POD_DATE")), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("PSC_DESC"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SUC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(4, System.Web.HttpUtility.HtmlEncode(System.Convert.ToString(Container.DataItem("SUC_NAME"), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(5, System.Convert.ToString(Container.DataItem("TOTAPPREQ"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(1, 1)
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control17
            Return __ctrl
        End Function

        Public Sub __DataBind__control17(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("APPSTATUS"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            __ctrl.TemplateControl = Me
            __ctrl.ID = "lblAppStatus"
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control17()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(6, 5)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, "   " & vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: right; padding-right: 0.6em; width: 11%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(1, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 11%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(2, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 6%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(3, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""text-align: center; padding-right: 0.5em; width: 4%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(4, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 4%;"">" & vbCrLf & "                                            ")
            __ctrl.SetStaticString(5, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 10%;"">" & vbCrLf & "                                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control18
            Return __ctrl
        End Function

        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(FormatNumber(Container.DataItem("PON_AMOUNT"), QtyDecimal, TriState.UseDefault, TriState.UseDefault, TriState.False), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("POC_DELIVERY"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, System.Convert.ToString(Container.DataItem("POD_VALIDUPTO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, System.Convert.ToString(Container.DataItem("EXPIRY"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, System.Convert.ToString(Container.DataItem("USC_NAME"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As TextBox
            Dim __ctrl As TextBox = New TextBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "txtRemarks"
            __ctrl.MaxLength = 250
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "chkAppprove"
            __ctrl.CssClass = "chkClass"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As CheckBox
            Dim __ctrl As CheckBox = New CheckBox()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "ChkReject"
            __ctrl.CssClass = "chkRejectClass"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 3%;""> " & vbCrLf & "                                            <img src=""../Img/view.png"" id=""imgView"" title=""View Details"" alt="""" class=""ViewButton""" & vbCrLf & "                                                data-pocslno=""")
            __ctrl.SetStaticString(1, " "">" & vbCrLf & "                                                   ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control22
            Return __ctrl
        End Function

        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("POC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidTotApp"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("TOTAPPREQ"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidTotCompApp"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return __ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("TOTAPPCOMPLETED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRejected"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return __ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = System.Convert.ToString(Container.DataItem("REJECTED"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                        </td>" & vbCrLf & "                                        <td>" & vbCrLf & "                                         <img src=""../Img/Tool-PMessage.png"" id=""img1"" title=""View Terms & Conditions"" alt="""" class=""ViewTermConditions""" & vbCrLf & "                                                data-pocslno=""")
            __ctrl.SetStaticString(1, " ""></td>" & vbCrLf & "                                        <td style=""width: 3%;"">" & vbCrLf & "                                            <img src=""../img/Tool-Print.png"" id=""btnPrint"" class=""btnPrint NewButton""  title=""Print""  data-pocslno='")
            __ctrl.SetStaticString(2, "' " & vbCrLf & "                                                style= ""padding: 1px;margin-top: 1px;margin-bottom: 1px; margin-right: 6px;"" />" & vbCrLf & "                                        </td>" & vbCrLf & vbCrLf & "                                    </tr>" & vbCrLf & "                                </body>" & vbCrLf & "                            ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26
            Return __ctrl
        End Function

        Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, System.Convert.ToString(Container.DataItem("POC_SLNO"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, System.Convert.ToString(Container.DataItem("POC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control13()
            Dim __ctrl2 As HtmlInputHidden
            Dim __ctrl3 As DataBoundLiteralControl
            Dim __ctrl4 As HtmlGenericControl
            Dim __ctrl5 As DataBoundLiteralControl
            Dim __ctrl6 As TextBox
            Dim __ctrl7, __ctrl8 As CheckBox
            Dim __ctrl9 As DataBoundLiteralControl
            Dim __ctrl10, __ctrl11, __ctrl12 As HtmlInputHidden
            Dim __ctrl13 As DataBoundLiteralControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl2 = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(__ctrl2)
            __ctrl3 = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl3)
            __ctrl4 = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl4)
            __ctrl5 = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(__ctrl5)
            __ctrl6 = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                        <td style=""width: 5%;"">" & vbCrLf & "                                            "))
            __ctrl7 = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </td>" & vbCrLf & "                                         <td style=""width: 5%;"">" & vbCrLf & "                                            "))
            __ctrl8 = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl8)
            __ctrl9 = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl9)
            __ctrl10 = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                      "))
            __ctrl11 = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        "))
            __ctrl12 = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(__ctrl12)
            __ctrl13 = Me.__BuildControl__control26()
            __parser.AddParsedSubObject(__ctrl13)
        End Sub

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </table>" & vbCrLf & "                            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlrptGRNWiseSearch() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.rptGRNWiseSearch = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control27))
            __ctrl.ID = "rptGRNWiseSearch"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlSelDetails() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("label")
            Me.SelDetails = __ctrl
            __ctrl.ID = "SelDetails"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "msgText")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    0 Items selected for Approval"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnSave = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnSave"
            __ctrl.Value = "Save [Alt+S]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton BtnStyle")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlInputButton
            Dim __ctrl As HtmlInputButton = New HtmlInputButton()
            Me.btnClose = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnClose"
            __ctrl.Value = "Close [Alt+O]"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton BtnStyle")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnpath() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnpath = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnpath"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnsmenuid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnsmenuid = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnsmenuid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDivGRN() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.DivGRN = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "DivGRN"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "color: Black; width: 100%;" & vbCrLf & "                        margin-top: 5px; height: 90%; overflow: auto;")
            Dim __ctrl1 As Repeater
            Dim __ctrl2 As HtmlGenericControl
            Dim __ctrl3, __ctrl4 As HtmlInputButton
            Dim __ctrl5, __ctrl6 As HtmlInputHidden
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            __ctrl1 = Me.__BuildControlrptGRNWiseSearch()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35234, 462, True))
            __ctrl2 = Me.__BuildControlSelDetails()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl3 = Me.__BuildControlbtnSave()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __ctrl4 = Me.__BuildControlbtnClose()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </div>" & vbCrLf & "                            "))
            __ctrl5 = Me.__BuildControlhdnpath()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __ctrl6 = Me.__BuildControlhdnsmenuid()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivBackground() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divBackground = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divBackground"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "BGDiv")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none; margin-top: 1%;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivDisplay() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.divDisplay = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divDisplay"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Control)
            Dim __ctrl1 As HtmlInputText
            Dim __ctrl2, __ctrl3 As HtmlInputHidden
            Dim __ctrl4, __ctrl5, __ctrl6 As HtmlGenericControl
            Dim __ctrl7 As HtmlInputText
            Dim __ctrl8 As HtmlGenericControl
            Dim __ctrl9, __ctrl10, __ctrl11 As CheckBox
            Dim __ctrl12 As HtmlInputButton
            Dim __ctrl13, __ctrl14 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(35696, 1186, True))
            __ctrl1 = Me.__BuildControltxtFrmDate()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(36882, 293, True))
            __ctrl7 = Me.__BuildControltxtToDate()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37175, 300, True))
            __ctrl8 = Me.__BuildControlspnStoreselect()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                               " & vbCrLf & "                                    <td class=""hdrmsg"">" & vbCrLf & "                                        "))
            __ctrl9 = Me.__BuildControlchkUnderLimit()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""hdrmsg"">" & vbCrLf & "                                        "))
            __ctrl10 = Me.__BuildControlchkAboveLimit()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td class=""hdrmsg"">" & vbCrLf & "                                        "))
            __ctrl11 = Me.__BuildControlchkAll()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                         <td style=""width:30%;"">" & vbCrLf & "                                        "))
            __ctrl12 = Me.__BuildControlSearchBtn()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""text-align: right; vertical-align: top"">" & vbCrLf & "                                        "))
            __ctrl13 = Me.__BuildControllblCapApproval()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl("<br />" & vbCrLf & "                                        "))
            __ctrl14 = Me.__BuildControllblTotalData()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl2 = Me.__BuildControlhidApprRights()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            "))
            __ctrl3 = Me.__BuildControlhidUserLevel()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>" & vbCrLf & vbCrLf & "                                </tr>" & vbCrLf & "                            </table>" & vbCrLf & "                            " & vbCrLf & "                        </div>" & vbCrLf & "                    </div>" & vbCrLf & "                    "))
            __ctrl4 = Me.__BuildControlDivGRN()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                "))
            __ctrl5 = Me.__BuildControldivBackground()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(37475, 1017, True))
            __ctrl6 = Me.__BuildControldivDisplay()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control8))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __ctrl1 As ScriptManager
            Dim __ctrl2 As UpdateProgress
            Dim __ctrl3 As UpdatePanel
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""MainGRNdiv"">" & vbCrLf & "        "))
            __ctrl1 = Me.__BuildControlScriptManager2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl2 = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __ctrl3 = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As pharmacystore_pomultiapproval_aspx)
            Me.InitializeCulture()
            Dim __ctrl1 As HtmlHead
            Dim __ctrl2 As HtmlForm
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            __ctrl1 = Me.__BuildControlHead1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            __ctrl2 = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1197125958
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
