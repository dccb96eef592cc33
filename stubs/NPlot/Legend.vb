' Stand-in for NPlot's LegendBase and Legend classes (NPlot.dll, not available from any package
' registry). A legend is a box listing each plot's Label next to a short line in its pen, placed at
' a corner of the plot area chosen with AttachTo and the two edge placements. The surface calls
' GetSize and Draw from its OnPaint.
Option Strict On

Imports System.Collections.Generic
Imports System.Drawing

Namespace NPlot

    Public Class LegendBase

        ''' <summary>How the legend's box is outlined.</summary>
        Public Enum BorderType
            None = 0
            Line = 1
        End Enum

        ''' <summary>Outline of the legend box; default Line.</summary>
        Public Property BorderStyle As BorderType = BorderType.Line

        Private Const SwatchWidth As Integer = 20
        Private Const Gap As Integer = 4

        Private Shared Function Entries(plots As IList(Of LinePlot)) As List(Of LinePlot)
            Dim result As New List(Of LinePlot)
            For Each p In plots
                If p IsNot Nothing AndAlso Not String.IsNullOrEmpty(p.Label) Then result.Add(p)
            Next
            Return result
        End Function

        ''' <summary>Pixel size of the box for these plots; Size.Empty when no plot has a label.</summary>
        Friend Function GetSize(g As Graphics, font As Font, plots As IList(Of LinePlot)) As Size
            Dim items = Entries(plots)
            If items.Count = 0 Then Return Size.Empty
            Dim textWidth As Single = 0
            For Each p In items
                textWidth = Math.Max(textWidth, g.MeasureString(p.Label, font).Width)
            Next
            Dim rowHeight As Integer = font.Height + 2
            Return New Size(CInt(Math.Ceiling(textWidth)) + SwatchWidth + 3 * Gap, items.Count * rowHeight + 2 * Gap)
        End Function

        ''' <summary>Draws the box with its top-left corner at location.</summary>
        Friend Sub Draw(g As Graphics, font As Font, plots As IList(Of LinePlot), location As Point)
            Dim items = Entries(plots)
            If items.Count = 0 Then Return
            Dim sz = GetSize(g, font, plots)
            Dim box As New Rectangle(location, sz)
            g.FillRectangle(Brushes.White, box)
            If BorderStyle = BorderType.Line Then g.DrawRectangle(Pens.Black, box)
            Dim rowHeight As Integer = font.Height + 2
            Dim y As Integer = box.Top + Gap
            For Each p In items
                Dim midY As Integer = y + rowHeight \ 2
                g.DrawLine(p.Pen, box.Left + Gap, midY, box.Left + Gap + SwatchWidth, midY)
                g.DrawString(p.Label, font, Brushes.Black, box.Left + 2 * Gap + SwatchWidth, y)
                y += rowHeight
            Next
        End Sub

    End Class

    Public Class Legend
        Inherits LegendBase

        ''' <summary>Whether the legend lies inside the plot area or beyond the edge it is attached to.</summary>
        Public Enum Placement
            Inside = 0
            Outside = 1
        End Enum

        Private _xPos As PlotSurface2D.XAxisPosition = PlotSurface2D.XAxisPosition.Top
        Private _yPos As PlotSurface2D.YAxisPosition = PlotSurface2D.YAxisPosition.Right

        ''' <summary>Placement relative to the vertical (left or right) edge it is attached to.</summary>
        Public Property VerticalEdgePlacement As Placement = Placement.Inside

        ''' <summary>Placement relative to the horizontal (top or bottom) edge it is attached to.</summary>
        Public Property HorizontalEdgePlacement As Placement = Placement.Inside

        ''' <summary>Puts the legend at the corner where the given horizontal and vertical edges meet.</summary>
        Public Sub AttachTo(xAxisPosition As PlotSurface2D.XAxisPosition, yAxisPosition As PlotSurface2D.YAxisPosition)
            _xPos = xAxisPosition
            _yPos = yAxisPosition
        End Sub

        Friend ReadOnly Property AttachedX As PlotSurface2D.XAxisPosition
            Get
                Return _xPos
            End Get
        End Property

        Friend ReadOnly Property AttachedY As PlotSurface2D.YAxisPosition
            Get
                Return _yPos
            End Get
        End Property

        ''' <summary>Top-left corner of the legend box for a plot area and box size.</summary>
        Friend Function Locate(plotArea As Rectangle, sz As Size) As Point
            Const Gap As Integer = 5
            Dim x, y As Integer
            If _yPos = PlotSurface2D.YAxisPosition.Right Then
                x = If(VerticalEdgePlacement = Placement.Outside, plotArea.Right + Gap, plotArea.Right - Gap - sz.Width)
            Else
                x = If(VerticalEdgePlacement = Placement.Outside, plotArea.Left - Gap - sz.Width, plotArea.Left + Gap)
            End If
            If _xPos = PlotSurface2D.XAxisPosition.Top Then
                y = If(HorizontalEdgePlacement = Placement.Outside, plotArea.Top - Gap - sz.Height, plotArea.Top + Gap)
            Else
                y = If(HorizontalEdgePlacement = Placement.Outside, plotArea.Bottom + Gap, plotArea.Bottom - Gap - sz.Height)
            End If
            Return New Point(x, y)
        End Function

    End Class

End Namespace
