' A small stand-in for the framework chart (System.Windows.Forms.DataVisualization.Charting), written from the program's callers: the enumerations, with the members the program names.
Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>How a series is drawn. A new series draws as Column.</summary>
    Public Enum SeriesChartType
        Point
        Line
        Spline
        FastLine
        Column
    End Enum

    ''' <summary>The marker drawn on each point of a line; Point series draw circles either way.</summary>
    Public Enum MarkerStyle
        None
        Circle
    End Enum

    ''' <summary>Line style of grids, borders and cursors.</summary>
    Public Enum ChartDashStyle
        NotSet
        Dash
        Dot
        Solid
    End Enum

    ''' <summary>Which Y axis of its chart area a series is drawn against.</summary>
    Public Enum AxisType
        Primary
        Secondary
    End Enum

    ''' <summary>Type of the Y values of a series.</summary>
    Public Enum ChartValueType
        [Double]
    End Enum

    ''' <summary>Unit of a tick mark interval.</summary>
    Public Enum DateTimeIntervalType
        Number
    End Enum

    ''' <summary>How the automatic interval of an axis is found.</summary>
    Public Enum IntervalAutoMode
        VariableCount
    End Enum

    ''' <summary>How legend items are laid out; legends here draw their items in one row.</summary>
    Public Enum LegendStyle
        Row
    End Enum

    ''' <summary>Where a legend is docked; legends here sit above their chart area.</summary>
    Public Enum Docking
        Top
    End Enum

    ''' <summary>Mark drawn with a custom label.</summary>
    Public Enum LabelMarkStyle
        None
    End Enum

    ''' <summary>Shape of a callout annotation.</summary>
    Public Enum CalloutStyle
        Rectangle
    End Enum

    ''' <summary>What HitTest found under a point.</summary>
    Public Enum ChartElementType
        [Nothing]
        DataPoint
    End Enum

End Namespace
