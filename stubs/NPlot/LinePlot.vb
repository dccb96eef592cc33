' Stand-in for NPlot's LinePlot class (NPlot.dll, not available from any package registry).
' A series of points joined by straight lines. The data objects are kept by reference and read
' at paint time, because the program fills its arrays in place after assigning them.
Option Strict On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing

Namespace NPlot

    Public Class LinePlot

        Private _pen As Pen = New Pen(Color.Black, 1.0F)

        ''' <summary>Y values: any IList/IEnumerable of numbers (Double(), Integer(), List(Of ...)).</summary>
        Public Property OrdinateData As Object

        ''' <summary>X values, paired with OrdinateData by index; Nothing means 0, 1, 2, ...</summary>
        Public Property AbscissaData As Object

        ''' <summary>Name shown in the surface's legend.</summary>
        Public Property Label As String = ""

        ''' <summary>Pen the line is drawn with; never Nothing.</summary>
        Public Property Pen As Pen
            Get
                Return _pen
            End Get
            Set(value As Pen)
                If value IsNot Nothing Then _pen = value
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The current points as (x, y) pairs, skipping pairs that are not finite numbers.
        ''' The number of points is the shorter of the two data lists.
        ''' </summary>
        Friend Function GetPoints() As List(Of PointD)
            Dim result As New List(Of PointD)
            Dim ys As List(Of Double) = ToDoubles(OrdinateData)
            If ys.Count = 0 Then Return result
            Dim xs As List(Of Double) = If(AbscissaData Is Nothing, Nothing, ToDoubles(AbscissaData))
            Dim n As Integer = ys.Count
            If xs IsNot Nothing Then n = Math.Min(n, xs.Count)
            For i As Integer = 0 To n - 1
                Dim x As Double = If(xs Is Nothing, CDbl(i), xs(i))
                Dim y As Double = ys(i)
                If IsFinite(x) AndAlso IsFinite(y) Then result.Add(New PointD(x, y))
            Next
            Return result
        End Function

        Private Shared Function IsFinite(v As Double) As Boolean
            Return Not (Double.IsNaN(v) OrElse Double.IsInfinity(v))
        End Function

        ''' <summary>Reads a data object into a list of doubles; values that cannot convert become NaN.</summary>
        Private Shared Function ToDoubles(data As Object) As List(Of Double)
            Dim result As New List(Of Double)
            If data Is Nothing Then Return result
            Dim seq = TryCast(data, IEnumerable)
            If seq Is Nothing OrElse TypeOf data Is String Then
                result.Add(ToDouble(data))
                Return result
            End If
            ' Copy an IList by index first: the program may be writing into the array meanwhile.
            Dim list = TryCast(data, IList)
            If list IsNot Nothing Then
                Dim n As Integer = list.Count
                result.Capacity = n
                For i As Integer = 0 To n - 1
                    result.Add(ToDouble(list(i)))
                Next
            Else
                For Each item As Object In seq
                    result.Add(ToDouble(item))
                Next
            End If
            Return result
        End Function

        Private Shared Function ToDouble(value As Object) As Double
            If value Is Nothing Then Return Double.NaN
            Try
                Return Convert.ToDouble(value, Globalization.CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return Double.NaN
            End Try
        End Function

    End Class

    ''' <summary>A point in data (world) units.</summary>
    Friend Structure PointD
        Public X As Double
        Public Y As Double
        Public Sub New(x As Double, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

End Namespace
