' Stand-in for the non-control NPlot.PlotSurface2D class of NPlot.dll (no package registry serves
' NPlot). The program uses it only for its two nested position enums, passed to Legend.AttachTo.
' The control the forms place is NPlot.Windows.PlotSurface2D (Windows/PlotSurface2D.vb).
Option Strict On

Namespace NPlot

    Public Class PlotSurface2D

        ''' <summary>Which horizontal edge of the plot area an item belongs to.</summary>
        Public Enum XAxisPosition
            Top = 1
            Bottom = 2
        End Enum

        ''' <summary>Which vertical edge of the plot area an item belongs to.</summary>
        Public Enum YAxisPosition
            Left = 1
            Right = 2
        End Enum

    End Class

End Namespace
