Imports System.Collections.Generic
Imports System.Globalization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Visendo.WebControls

    ''' <summary>
    ''' Chart control of the statistics page: draws the items it was given in this request as plain
    ''' HTML bars (labelled values as rows, value pairs as columns). The items are not kept in view
    ''' state, so the page adds them again on every draw.
    ''' </summary>
    Public Class WebChart
        Inherits WebControl

        Public Enum ChartType
            Line
            Column
            Bar
        End Enum

        Public Enum ChartFormat
            Image_Javascript
        End Enum

        Private _items As New List(Of WebChartItem)

        Public Property Type As ChartType
        Public Property Title As String = ""
        Public Property Format As ChartFormat
        Public Property LabelPrimary As String = ""
        Public Property LabelAlternate As String = ""
        Public Property ShowValues As Boolean

        Public ReadOnly Property WebChartItems As List(Of WebChartItem)
            Get
                Return _items
            End Get
        End Property

        Protected Overrides ReadOnly Property TagKey As HtmlTextWriterTag
            Get
                Return HtmlTextWriterTag.Div
            End Get
        End Property

        Protected Overrides Sub AddAttributesToRender(ByVal writer As HtmlTextWriter)
            ' The bars set the height, so a fixed Height does not cut them off or let them overlap.
            Dim h As Unit = Height
            Height = Unit.Empty
            MyBase.AddAttributesToRender(writer)
            Height = h
        End Sub

        Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
            Dim max As Double = 0
            For Each item As WebChartItem In _items
                max = Math.Max(max, Math.Max(item.Primary, item.Alternate))
            Next
            If max = 0 Then max = 1

            writer.Write("<div><b>" & HttpUtility.HtmlEncode(Title) & "</b></div>")
            If Type = ChartType.Column Then
                ' The legend names the two series of the pairs.
                writer.Write("<div>" & Bar(10, 10, "#4169e1", "") & " " & HttpUtility.HtmlEncode(LabelPrimary) & " " & _
                             Bar(10, 10, "#b22222", "") & " " & HttpUtility.HtmlEncode(LabelAlternate) & "</div>")
                ' One column pair per item: primary and alternate side by side, 150 px for the largest value.
                writer.Write("<table cellspacing=""2""><tr style=""vertical-align:bottom"">")
                For Each item As WebChartItem In _items
                    writer.Write("<td>" & Bar(8, item.Primary / max * 150, "#4169e1", item.Primary) & _
                                 Bar(8, item.Alternate / max * 150, "#b22222", item.Alternate))
                    If ShowValues Then writer.Write("<br />" & Number(item.Primary) & "<br />" & Number(item.Alternate))
                    writer.Write("</td>")
                Next
                writer.Write("</tr></table>")
            Else
                ' One row per item: its label and a bar, 300 px for the largest value.
                For Each item As WebChartItem In _items
                    writer.Write("<div>" & HttpUtility.HtmlEncode(item.Label) & " " & Bar(item.Primary / max * 300, 12, "#4169e1", item.Primary))
                    If ShowValues Then writer.Write(" " & Number(item.Primary))
                    writer.Write("</div>")
                Next
            End If
        End Sub

        Private Shared Function Number(ByVal value As Double) As String
            Return value.ToString(CultureInfo.CurrentCulture)
        End Function

        Private Shared Function Bar(ByVal width As Double, ByVal height As Double, ByVal color As String, ByVal value As Object) As String
            Dim tip As String = ""
            If TypeOf value Is Double Then tip = " title=""" & Number(CDbl(value)) & """"
            Return "<span" & tip & " style=""display:inline-block;width:" & CInt(width) & "px;height:" & CInt(height) & _
                   "px;background:" & color & """></span>"
        End Function
    End Class

    ''' <summary>
    ''' One data point: a value pair (primary, alternate) or a labelled value.
    ''' </summary>
    Public Class WebChartItem
        Public Label As String = ""
        Public Primary As Double
        Public Alternate As Double

        Public Sub New(ByVal primary As Double, ByVal alternate As Double)
            Me.Primary = primary
            Me.Alternate = alternate
        End Sub

        Public Sub New(ByVal label As String, ByVal value As Double, ByVal showLabel As Boolean)
            If showLabel Then Me.Label = label
            Me.Primary = value
        End Sub
    End Class

End Namespace
