' Plain stand-in for the Dundas chart control (Dundas.Charting.WinControl): a renderer is not
' rebuilt here. Chart is a plain Control that keeps its series and their points, so the forms
' that fill it run; the other properties the designers set are kept and not drawn.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Dundas.Charting.WinControl
    Public Enum GradientType
        None
        TopBottom
        DiagonalLeft
    End Enum
    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum
    Public Enum BorderSkinStyle
        None
        Emboss
    End Enum
    Public Enum LegendDocking
        Right
        Bottom
    End Enum
    Public Enum LegendStyle
        Table
        Row
    End Enum
    Public Enum ChartColorPalette
        None
        BrightPastel
    End Enum
    Public Enum MarkerStyle
        None
        Circle
        Triangle
    End Enum

    Public Class Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public BackGradientEndColor As Color
        Public BackGradientType As GradientType
        Public BorderLineColor As Color
        Public BorderLineStyle As ChartDashStyle
        Public Palette As ChartColorPalette
        Public BorderSkin As New BorderSkin
        Public UI As New ChartUI
        ''' <summary>
        ''' ChartAreas, Legends and Titles are plain lists in this stub, reachable only by position;
        ''' in Dundas these collections can also be indexed by an item's name.
        ''' </summary>
        Public ChartAreas As New List(Of ChartArea)
        Public Legends As New List(Of Legend)
        Public Titles As New List(Of Title)
        Public Series As New SeriesCollection
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Unlike the Dundas series collection, which also takes a series name as its index, this list
    ''' is indexed only by position.
    ''' </summary>
    Public Class SeriesCollection
        Inherits List(Of Series)
        Public Overloads Function Add(ByVal name As String) As Series
            Dim s As New Series
            s.Name = name
            Add(s)
            Return s
        End Function
    End Class

    Public Class Series
        Public Name As String
        Public BorderColor As Color
        Public BorderWidth As Integer
        Public ChartType As String
        Public MarkerStyle As MarkerStyle
        Public PaletteCustomColors As Color()
        Public ShadowOffset As Integer
        Public ShowLabelAsValue As Boolean
        Public SmartLabels As New SmartLabels
        Public Points As New DataPointCollection
    End Class

    Public Class DataPointCollection
        Inherits List(Of DataPoint)
        Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
            Add(New DataPoint With {.XValue = xValue, .YValue = CDbl(yValue)})
        End Sub
    End Class

    Public Class DataPoint
        Public XValue As Object
        Public YValue As Double
    End Class

    Public Class SmartLabels
        Public Enabled As Boolean
    End Class

    Public Class BorderSkin
        Public FrameBackColor As Color
        Public FrameBackGradientEndColor As Color
        Public PageColor As Color
        Public SkinStyle As BorderSkinStyle
    End Class

    Public Class ChartUI
        Public Toolbar As New Toolbar
    End Class

    Public Class Toolbar
        Public BorderColor As Color
        Public BorderSkin As New BorderSkin
    End Class

    Public Class Grid
        Public LineColor As Color
    End Class

    Public Class Axis
        Public MajorGrid As New Grid
        Public MinorGrid As New Grid
    End Class

    Public Class ChartArea
        Public Name As String
        Public AxisX As New Axis
        Public AxisX2 As New Axis
        Public AxisY As New Axis
        Public AxisY2 As New Axis
        Public BackColor As Color
        Public BorderColor As Color
        Public BorderStyle As ChartDashStyle
        Public ShadowOffset As Integer
    End Class

    Public Class Legend
        Public Name As String
        Public Alignment As StringAlignment
        Public BackColor As Color
        Public BorderColor As Color
        Public Docking As LegendDocking
        Public LegendStyle As LegendStyle
        Public ShadowOffset As Integer
    End Class

    Public Class Title
        Public Name As String
    End Class
End Namespace
