' Stand-in for the ActiveX chart AxMSChart20Lib.AxMSChart (an ActiveX control, not to be had
' here). It keeps a value and a label per row and paints each row as a bar as high as its value
' against the largest, with its label under it. The Allow* flags and the Plot gaps are only kept.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace AxMSChart20Lib

    Public Class AxMSChart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly lstValue As New List(Of Double)
        Private ReadOnly lstLabel As New List(Of String)

        Public Property DataSource As Object
        Public Property OcxState As AxHost.State
        Public Property AllowSelections As Boolean
        Public Property AllowSeriesSelection As Boolean
        Public Property AllowDithering As Boolean
        Public Property AllowDynamicRotation As Boolean
        Public ReadOnly Property Plot As New ChartPlot
        Public Property Column As Short

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        ''' <summary>
        ''' Growing keeps the rows already held; shrinking drops the last ones.
        ''' </summary>
        Public Property RowCount As Short
            Get
                Return CShort(lstValue.Count)
            End Get
            Set(ByVal Value As Short)
                Do While lstValue.Count < Value
                    lstValue.Add(0)
                    lstLabel.Add("")
                Loop
                Do While lstValue.Count > Value
                    lstValue.RemoveAt(lstValue.Count - 1)
                    lstLabel.RemoveAt(lstLabel.Count - 1)
                Loop
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Rows are numbered from 1.
        ''' </summary>
        Public Property Row As Short = 1

        Public Property Data As String
            Get
                Return CStr(lstValue(Row - 1))
            End Get
            Set(ByVal Value As String)
                lstValue(Row - 1) = CDbl(Value)
                Invalidate()
            End Set
        End Property

        Public Property RowLabel As String
            Get
                Return lstLabel(Row - 1)
            End Get
            Set(ByVal Value As String)
                lstLabel(Row - 1) = Value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If lstValue.Count = 0 Then Exit Sub
            Dim dMax As Double = 0
            For Each dValue As Double In lstValue
                dMax = Math.Max(dMax, dValue)
            Next
            Dim iLabel As Integer = Font.Height
            Dim dWidth As Double = Width / lstValue.Count
            For i As Integer = 0 To lstValue.Count - 1
                Dim iLeft As Integer = CInt(i * dWidth)
                Dim iHeight As Integer = 0
                If dMax > 0 Then iHeight = CInt(Math.Max(lstValue(i), 0) / dMax * (Height - iLabel))
                e.Graphics.FillRectangle(Brushes.SteelBlue, iLeft, Height - iLabel - iHeight, Math.Max(CInt(dWidth), 1), iHeight)
                e.Graphics.DrawString(lstLabel(i), Font, Brushes.Black, iLeft, Height - iLabel)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartPlot
        Public Property BarGap As Single
        Public Property xGap As Single
        Public Property zGap As Single
    End Class

End Namespace
