Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class spamfilter_training_aspx
        Inherits Global.training
        Implements System.Web.IHttpHandler

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        Public Sub New()
            Me.AppRelativeVirtualPath = "~/SpamFilter/training.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(3) As String
                dependencies(0) = "~/SpamFilter/training.aspx"
                dependencies(1) = "~/MasterPage.master"
                dependencies(2) = "~/MasterPage.master.vb"
                dependencies(3) = "~/SpamFilter/training.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        Private Function __BuildControl__control3() As Label
            Dim lblEmpty As New Label()
            lblEmpty.TemplateControl = Me
            lblEmpty.ApplyStyleSheetSkin(Me)
            lblEmpty.ID = "Label10"
            lblEmpty.Text = "Label"
            Dim parser As IParserAccessor = lblEmpty
            parser.AddParsedSubObject(New LiteralControl("Sie haben keine Mails von denen Sie lernen könnten."))
            Return lblEmpty
        End Function

        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim lblEmpty As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            lblEmpty = __BuildControl__control3()
            parser.AddParsedSubObject(lblEmpty)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        Private Sub __BuildControl__control4(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "row1"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Function __BuildControl__control8() As CheckBox
            Dim chk As New CheckBox()
            chk.TemplateControl = Me
            chk.ApplyStyleSheetSkin(Me)
            chk.ID = "Check"
            Return chk
        End Function

        Private Sub __BuildControl__control7(ByVal __ctrl As Control)
            Dim chk As CheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            chk = __BuildControl__control8()
            parser.AddParsedSubObject(chk)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
        End Sub

        Private Function __BuildControl__control6() As TemplateField
            Dim field As New TemplateField()
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control7), Nothing)
            Return field
        End Function

        Private Sub __BuildControl__control5(ByVal __ctrl As DataControlFieldCollection)
            Dim field As TemplateField = __BuildControl__control6()
            __ctrl.Add(field)
        End Sub

        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-header"
            __ctrl.HorizontalAlign = HorizontalAlign.Center
        End Sub

        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.Font.Size = FontUnit.Small
        End Sub

        Private Function __BuildControlGVTraining() As GridView
            Dim grid As New GridView()
            GVTraining = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.EmptyDataTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control2))
            grid.ID = "GVTraining"
            grid.AllowSorting = True
            grid.BorderColor = System.Drawing.Color.White
            grid.BorderStyle = System.Web.UI.WebControls.BorderStyle.None
            grid.BorderWidth = New Unit(0.0R, UnitType.Pixel)
            grid.CellPadding = 2
            grid.PageSize = 15
            grid.Width = New Unit(141.0R, UnitType.Percentage)
            grid.AllowPaging = True
            __BuildControl__control4(grid.RowStyle)
            __BuildControl__control5(grid.Columns)
            __BuildControl__control9(grid.HeaderStyle)
            __BuildControl__control10(grid.PagerStyle)
            Return grid
        End Function

        Private Function __BuildControlbtnOpen() As LinkButton
            Dim lnk As New LinkButton()
            btnOpen = lnk
            lnk.TemplateControl = Me
            lnk.ApplyStyleSheetSkin(Me)
            lnk.ID = "btnOpen"
            Dim parser As IParserAccessor = lnk
            parser.AddParsedSubObject(New LiteralControl("öffnen"))
            Return lnk
        End Function

        Private Function __BuildControlbtnNoSpam() As Button
            Dim btn As New Button()
            btnNoSpam = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnNoSpam"
            btn.Text = "Als kein Spam markieren und lernen"
            btn.Width = New Unit(232.0R, UnitType.Pixel)
            Return btn
        End Function

        Private Function __BuildControlbtnSpam() As Button
            Dim btn As New Button()
            btnSpam = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnSpam"
            btn.Text = "Als Spam markieren und lernen"
            btn.Width = New Unit(232.0R, UnitType.Pixel)
            Return btn
        End Function

        Private Function __BuildControlbtnBlack() As Button
            Dim btn As New Button()
            btnBlack = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnBlack"
            btn.Text = "Zur Blacklist hinzufügen und lernen"
            btn.Width = New Unit(232.0R, UnitType.Pixel)
            Return btn
        End Function

        Private Function __BuildControlbtnWhite() As Button
            Dim btn As New Button()
            btnWhite = btn
            btn.TemplateControl = Me
            btn.ApplyStyleSheetSkin(Me)
            btn.ID = "btnWhite"
            btn.Text = "Zur Whitelist hinzufügen und lernen"
            btn.Width = New Unit(232.0R, UnitType.Pixel)
            Return btn
        End Function

        Private Function __BuildControllblError() As Label
            Dim lbl As New Label()
            lblError = lbl
            lbl.TemplateControl = Me
            lbl.ApplyStyleSheetSkin(Me)
            lbl.ID = "lblError"
            lbl.ForeColor = System.Drawing.Color.DarkRed
            Return lbl
        End Function

        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            Dim grid As GridView
            Dim lnkOpen As LinkButton
            Dim btnNo, btnYes, btnBlackList, btnWhiteList As Button
            Dim lbl As Label
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 625, True))
            grid = __BuildControlGVTraining()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            lnkOpen = __BuildControlbtnOpen()
            parser.AddParsedSubObject(lnkOpen)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(625, 387, True))
            btnNo = __BuildControlbtnNoSpam()
            parser.AddParsedSubObject(btnNo)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            btnYes = __BuildControlbtnSpam()
            parser.AddParsedSubObject(btnYes)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            btnBlackList = __BuildControlbtnBlack()
            parser.AddParsedSubObject(btnBlackList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            btnWhiteList = __BuildControlbtnWhite()
            parser.AddParsedSubObject(btnWhiteList)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "            </tr>" & vbCrLf & "            <tr>" & vbCrLf & "            </tr>" & vbCrLf & "        </table>" & vbCrLf & "        "))
            lbl = __BuildControllblError()
            parser.AddParsedSubObject(lbl)
            parser.AddParsedSubObject(New LiteralControl("</div>" & vbCrLf & "    </fieldset>" & vbCrLf & "    </div>" & vbCrLf))
        End Sub

        Private Sub __BuildControlTree(ByVal __ctrl As spamfilter_training_aspx)
            __ctrl.MasterPageFile = "~/MasterPage.master"
            __ctrl.Title = "Training"
            InitializeCulture()
            AddContentTemplate("ContentPlaceHolder1", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            AddWrappedFileDependencies(__fileDependencies)
            Request.ValidateInput()
        End Sub

        Public Overrides Function GetTypeHashCode() As Integer
            Return 1317147387
        End Function

        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
