' Shared helpers for a blast-pressure program: unit conversion constants, a native balloon
' tooltip, and ZedGraph plotting and linear interpolation over BlastProperties curves. The
' plotData overloads and plotDot replace any curve with the same title, add the new one to the
' pane, then call AxisChange before Invalidate so the repaint uses rescaled axes. initializeGraph
' is meant to run first to set titles and background fills. LinearInterpolator2D interpolates
' between two neighbouring curves, each read through Linterp_Standard_Binary_Search, which uses
' BinarySearch to find the bracketing points.
Imports ZedGraph
Imports System.Runtime.InteropServices
Imports ZedGraph.PointPairList

Module Functions

    'Unit Conversions
    Public Const METERStoFT As Double = 3.28084
    Public Const KGtoLBS As Double = 2.20462
    Public Const KPAtoPSI As Double = 0.14503773773020923
    Public Const EPSILON As Double = 0.001

#Region "From VBABlastPressures.BAS"

    ''' <summary>
    ''' Native balloon-tip routine loaded from a DLL; window handles and flags are passed as 32-bit
    ''' integers, so .NET handles are narrowed with ToInt32 before the call.
    ''' </summary>
    Private Declare Function XBalloonMsgShow Lib "\XBalloonMsgDll.dll" (ByVal lpszTitle As String, _
    ByVal lpszMsg As String, ByVal hCtrl As Integer, _
    ByVal hParent As Integer, ByVal hInstance As Integer, _
    ByVal hIcon As Integer, ByVal bUseBalloonTips As Integer, _
    ByVal nTimeOutSeconds As Integer, ByVal pRect As Integer, _
    ByVal bSubclassParent As Integer) As Integer

    Private Declare Function GetFocus Lib "user32.dll" () As Integer

    Private Declare Function GetParent Lib "user32.dll" (ByVal hwnd As Integer) As Integer


    ' 
    '   Function: DisplayToolTip
    '
    '   Description: Displays a balloon tooltip on the given control.
    '
    '   Date: 11/27/2006
    ' 
    Public Sub DisplayToolTip(ByRef sender As Object, ByVal title As String _
                   , ByVal message As String, ByVal icon As Integer)
        ' Passed in the hIcon slot of XBalloonMsgShow; the remaining trailing arguments are all
        ' zero.
        Dim bubbleFlag As Integer = 3

        ' sender is late-bound and must expose a Handle property.
        ' The parent handle comes from the window tree, which may differ from the form that owns
        ' the control.
        XBalloonMsgShow(title, message, sender.Handle.ToInt32, _
        GetParent(sender.Handle.ToInt32), 0, bubbleFlag, 0, 0, 0, 0)
    End Sub
#End Region

    'This method tells the graph object what data to plot
    Public Sub plotData(ByVal graph As ZedGraphControl, ByVal data As List(Of Double()), ByVal curve_title As String, _
                        ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, ByVal line_color As Color, _
                        ByVal line_width As Integer, ByVal line_style As System.Drawing.Drawing2D.DashStyle, Optional ByVal limit_data_pts As Boolean = False)

        Dim curve_exist As Boolean = False
        Dim n As Integer
        Dim list As PointPairList
        Dim line As LineItem
        Dim pane As GraphPane
        Dim pts(,) As Double

        ' Only the flag is set inside the loop; the removal happens after it, because removing
        ' from CurveList while For Each is walking it would break the enumeration.
        For Each curve As CurveItem In graph.GraphPane.CurveList
            If curve.Label.Text = curve_title Then curve_exist = True
        Next
        ' Removing the old curve by label makes a repeated call replace the curve instead of
        ' stacking a duplicate with the same title.
        If curve_exist Then graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList(curve_title))

        ' Sized for every input row even when thinning is on; rows skipped by the stride stay 0.
        ReDim pts(0 To data.Count - 1, 0 To 1)
        list = New PointPairList


        ' Thinning stride: for 2500 rows, n = 2500 \ 1000 = 2, so rows 0, 2, …, 2498 give 1250
        ' plotted points. At 1000 rows or fewer, n stays 1 and every row is plotted.
        If limit_data_pts = True And data.Count > 1000 Then
            n = data.Count \ 1000
        Else : n = 1
        End If

        'pts contains the data pts in raw double and is only used to display the
        'data to the user in the form of a table.  list contains the data in 
        'ZedGraph format
        For i As Integer = 0 To data.Count - 1 Step n
            ' x and y are column indexes into each row array, so every row needs at least max(x,
            ' y) + 1 entries.
            pts(i, 0) = data.Item(i)(x)
            pts(i, 1) = data.Item(i)(y)
            list.Add(pts(i, 0), pts(i, 1))
        Next

        pane = graph.GraphPane
        ' Blue is only the initial colour; line_color overwrites it below.
        line = pane.AddCurve(curve_title, list, Color.Blue, SymbolType.None)
        line.Line.IsAntiAlias = True

        If fill_curve = True Then
            ' Gradient from white to red at a 45 degree angle, filling the area under the line.
            line.Line.Fill = New Fill(Color.White, Color.Red, 45)
        End If

        line.Line.Width = CSng(line_width)
        line.Line.Style = line_style
        line.Line.Color = line_color

        ' AxisChange recomputes the axis ranges from all curves, and Invalidate then repaints the
        ' control.
        graph.AxisChange()
        graph.Invalidate()

    End Sub

    Public Sub plotDot(ByVal graph As ZedGraphControl, ByVal x As Double, ByVal y As Double, ByVal label As String, _
                       ByVal curve_title As String)
        Dim curve_exist As Boolean = False
        ' Declared without a type, so list is late-bound; the lowercase add call is resolved at
        ' run time.
        Dim list
        Dim line As LineItem
        Dim pane As GraphPane

        For Each curve As CurveItem In graph.GraphPane.CurveList
            If curve.Label.Text = curve_title Then curve_exist = True
        Next
        If curve_exist Then graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList(curve_title))

        pane = graph.GraphPane
        list = New PointPairList
        list.add(x, y)
        ' A single-point curve drawn as one large yellow-filled symbol, marking a chosen point on
        ' the existing plot.
        line = pane.AddCurve(curve_title, list, Color.Red)
        line.Symbol.Size = 15
        line.Symbol.Fill = New Fill(Color.Yellow)
        line.Line.Width = 2

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Same as the overload above, except that points are drawn as white-filled circles and the
    ''' default blue solid line is kept.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraphControl, ByVal data As List(Of Double()), ByVal curve_title As String, _
                        ByVal x As Integer, ByVal y As Integer, ByVal fill_curve As Boolean, _
                    Optional ByVal limit_data_pts As Boolean = False)

        Dim curve_exist As Boolean = False
        Dim n As Integer
        Dim list As PointPairList
        Dim line As LineItem
        Dim pane As GraphPane
        Dim pts(,) As Double

        For Each curve As CurveItem In graph.GraphPane.CurveList
            If curve.Label.Text = curve_title Then curve_exist = True
        Next
        If curve_exist Then graph.GraphPane.CurveList.Remove(graph.GraphPane.CurveList(curve_title))

        ReDim pts(0 To data.Count - 1, 0 To 1)
        list = New PointPairList

        If limit_data_pts = True And data.Count > 1000 Then
            n = data.Count \ 1000
        Else : n = 1
        End If

        'pts contains the data pts in raw double and is only used to display the
        'data to the user in the form of a table.  list contains the data in 
        'ZedGraph format
        For i As Integer = 0 To data.Count - 1 Step n
            pts(i, 0) = data.Item(i)(x)
            pts(i, 1) = data.Item(i)(y)
            list.Add(pts(i, 0), pts(i, 1))
        Next

        pane = graph.GraphPane
        line = pane.AddCurve(curve_title, list, Color.Blue, SymbolType.Circle)
        line.Line.IsAntiAlias = True

        If fill_curve = True Then
            line.Line.Fill = New Fill(Color.White, Color.Red, 45)
        End If

        
        line.Symbol.Fill = New Fill(Color.White)

        ' A curve with this exact title gets a fixed x axis from 0 to 0.25, with major ticks every
        ' 0.05 (five intervals) and minor ticks every 0.01.
        If curve_title = "Resistance Curve" Then
            graph.GraphPane.XAxis.Scale.Max = 0.25
            graph.GraphPane.XAxis.Scale.Min = 0.0
            graph.GraphPane.XAxis.Scale.MajorStep = 0.05
            graph.GraphPane.XAxis.Scale.MinorStep = 0.01
        End If


        graph.AxisChange()
        graph.Invalidate()

    End Sub


    ''' <summary>
    ''' Unlike the other overloads, this one removes no existing curve, so each call adds another
    ''' curve labelled with DisplayName. It also sets the pane title and the axis titles and types.
    ''' </summary>
    Public Sub plotData(ByVal graph As ZedGraphControl, ByVal data As BlastProperties, ByVal title As String, _
                        ByVal xLog As Boolean, ByVal yLog As Boolean)

        graph.GraphPane.Title.Text = title

        Dim pts(,) As Double
        Dim list As PointPairList
        Dim line As LineItem
        Dim pane As GraphPane

        ReDim pts(0 To data.Points.Count - 1, 0 To 1)
        list = New PointPairList

        For i As Integer = 0 To data.Points.Count - 1
            pts(i, 0) = data.Points(i).X
            pts(i, 1) = data.Points(i).Y
            list.Add(pts(i, 0), pts(i, 1))
        Next

        pane = graph.GraphPane
        line = pane.AddCurve(data.DisplayName, list, Color.Blue, SymbolType.None)
        line.Line.IsAntiAlias = True

        line.Symbol.Fill = New Fill(Color.White)

        graph.GraphPane.XAxis.Title.Text = data.XTitle
        ' Each axis switches between a log and a linear scale on every call, so a previous setting
        ' never persists.
        If xLog = True Then graph.GraphPane.XAxis.Type = AxisType.Log Else graph.GraphPane.XAxis.Type = AxisType.Linear

        graph.GraphPane.YAxis.Title.Text = data.YTitle
        If yLog = True Then graph.GraphPane.YAxis.Type = AxisType.Log Else graph.GraphPane.YAxis.Type = AxisType.Linear

        graph.AxisChange()
        graph.Invalidate()

    End Sub

    ''' <summary>
    ''' Linear interpolation of Y at x over points sorted by ascending X. Outside the range, the
    ''' first two or last two points are extended as a straight line. With fewer than two points, it
    ''' returns Nothing, which is 0 for a Double.
    ''' </summary>
    Public Function Linterp_Standard_Binary_Search(ByVal r As List(Of BlastProperties.XY), ByVal x As Double) As Double

        Dim i As Integer
        Dim lo As Long
        Dim hi As Long

        If (r.Count - 1 < 1) Then Return Nothing

        If (x < r.Item(0).X) Then
            lo = 0
            hi = 1
        ElseIf (x > r.Item(r.Count - 1).X) Then
            lo = r.Count - 2
            hi = r.Count - 1
        Else
            i = BinarySearch(r, x, 0, r.Count - 1)
            If (i >= 0) Then
                Return r.Item(i).Y
            Else
                ' BinarySearch returns minus the insertion index when x is not found. For X values
                ' 0, 1, 2 and x = 1.5, it returns -2, so lo = 1 and hi = 2 bracket x.
                i = -1 * i

                lo = i - 1
                hi = i

            End If
        End If

        Try

            ' Worked example: with Y values 10 at X = 1 and 30 at X = 2, x = 1.5 gives 10 + 20 ×
            ' 0.5 / 1 = 20.
            Dim y As Double = r.Item(CInt(lo)).Y + (r.Item(CInt(hi)).Y - r.Item(CInt(lo)).Y) * (x - r.Item(CInt(lo)).X) / (r.Item(CInt(hi)).X - r.Item(CInt(lo)).X)
            Return y

        Catch ex As Exception
        End Try

    End Function

    'Returns the index to the value closest to the requested value.  Does not 
    'necessarily return the exact requested value (this is known more specifically
    'as being used in nearest neighbor interpolation).
    Public Function BinarySearch(ByRef r As List(Of BlastProperties.XY), _
                                 ByVal value As Double, ByVal low As Integer, _
                                 ByVal high As Integer) As Integer

        ' Standard halving over the indexes low to high; the list must be sorted by ascending X.
        Do While (low <= high)
            Dim i As Integer = CInt(0.5 * (high + low))
            If (value = r.Item(i).X) Then
                Return i
            ElseIf (value < r.Item(i).X) Then
                high = i - 1
            Else
                low = i + 1
            End If
        Loop
        ' On a miss, low is the index where value would be inserted, and it is returned negated.
        Return -1 * low
    End Function

    ''' <summary>
    ''' Bilinear lookup: r is a family of curves sorted by ascending Value. θ is read along the two
    ''' curves that bracket val, and the two results are then blended by val.
    ''' </summary>
    Public Function LinearInterpolator2D(ByRef r As List(Of BlastProperties), _
                                         ByVal val As Double, ByVal θ As Double) As Double

        Dim point_above As Integer

        Dim interp As Double
        Dim prevInterp As Double

        Dim nextInterp As Double

        ' Out of range, a message box is shown and interp is returned unset, which is 0.
        If val < r(0).Value Or val > r(r.Count - 1).Value Then
            point_above = -1
            MsgBox("The number does not lie within the bounds of the data.")
        Else
            For i As Integer = 0 To r.Count - 2
                ' Takes the first pair whose Values enclose val; val equal to the last Value is
                ' matched by the final pair.
                If r.Item(i).Value <= val And r.Item(i + 1).Value >= val Then
                    point_above = i : Exit For
                End If
            Next

            prevInterp = OverPressure.Functions.Linterp_Standard_Binary_Search(r(point_above).Points, θ)
            nextInterp = OverPressure.Functions.Linterp_Standard_Binary_Search(r(point_above + 1).Points, θ)

            ' Worked example: Values 10 and 20, curve readings 4 and 8, val = 15 gives 4 + 5 × 4 /
            ' 10 = 6.
            interp = prevInterp + (val - r(point_above).Value) * (nextInterp - prevInterp) / (r(point_above + 1).Value - r(point_above).Value)
        End If

        Return interp

    End Function


    Public Sub initializeGraph(ByVal graph As ZedGraphControl, _
        ByVal x_axis_title As String, ByVal y_axis_title As String, ByVal title As String)

        With graph.GraphPane

            .Title.Text = title
            .XAxis.Title.Text = x_axis_title
            .YAxis.Title.Text = y_axis_title

            ' The chart area and the surrounding pane each get their own 45 degree gradient.
            .Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45)
            .Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45)

        End With

        ' Only AxisChange is called here; the control repaints when a later call invalidates it.
        graph.AxisChange()

    End Sub

End Module
