' Stand-in for NPlot's Axis class (NPlot.dll, not available from any package registry).
' Holds what the program sets or reads on PlotSurface2D.XAxis1/YAxis1: the world range,
' the caption and whether tick numbers are shown. Windows.PlotSurface2D draws it.
Option Strict On

Namespace NPlot

    Public Class Axis

        ''' <summary>Lower end of the axis in data units. Equal ends mean "scale from the data".</summary>
        Public Property WorldMin As Double

        ''' <summary>Upper end of the axis in data units.</summary>
        Public Property WorldMax As Double

        ''' <summary>Caption drawn beside the axis; Nothing or "" draws none.</summary>
        Public Property Label As String = ""

        ''' <summary>True hides the numbers at the tick marks (the marks stay).</summary>
        Public Property HideTickText As Boolean

        Public Sub New()
        End Sub

        Public Sub New(worldMin As Double, worldMax As Double)
            Me.WorldMin = worldMin
            Me.WorldMax = worldMax
        End Sub

        ''' <summary>True when WorldMin and WorldMax give a usable range.</summary>
        Friend ReadOnly Property HasRange As Boolean
            Get
                Return Not (Double.IsNaN(WorldMin) OrElse Double.IsNaN(WorldMax) OrElse
                            Double.IsInfinity(WorldMin) OrElse Double.IsInfinity(WorldMax) OrElse
                            WorldMin = WorldMax)
            End Get
        End Property

    End Class

End Namespace
