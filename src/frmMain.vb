Imports System.Reflection
Imports System.IO
Imports ZedGraph
Imports System.Net
Imports System.Net.WebRequest
Imports System.Net.WebResponse
Imports System.Text

Public Class frmMain
    ''' <summary>
    ''' The three lists hold the tabulated curves loaded once in frmMain_Load; the computation
    ''' routines only read them.
    ''' </summary>
    Protected BlastProperties As New List(Of BlastProperties)
    Protected PrVsAOI As New List(Of BlastProperties)
    Protected IrVsAOI As New List(Of BlastProperties)

    'declare software units
    Enum Units
        USCustomary
        Metric
    End Enum

    'create class to store software units
    Public SoftwareUnits As Units = Units.USCustomary
    ''' <summary>
    ''' Created with the start-up units; ClearAnalysis replaces it on each run.
    ''' </summary>
    Public BlastParameters As New clsBlastParameters(SoftwareUnits)
    Public AnalysisComplete As Boolean = False

    'local variable used in TextBox_Leave events to determine if text in control has changed
    Public myStandOff As String = ""
    Public myTNTMass As String = ""
    Public myAOI As String = ""

#Region "FORM INITIALIZATION"
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'set units based on program setting
        If SoftwareUnits = Units.Metric Then
            MetricToolStripMenuItem.Checked = True
            USCustomaryToolStripMenuItem.Checked = False
            tsdUnits.Text = "Metric"
            ' Runs while the text boxes are still empty, so only labels, graph titles and the
            ' Z-limit table change; no value is converted.
            ChangeLabelUnits()
        Else
            MetricToolStripMenuItem.Checked = False
            USCustomaryToolStripMenuItem.Checked = True
            tsdUnits.Text = "US Customary"
            ChangeLabelUnits()
        End If

        'select the first analysis type
        cboAnalysisType.SelectedIndex = 0

        'move splitter bar in property grid so property field is visible upon program load
        'Get the type of the property grid
        Dim pgvType As Type = prpgBlastParameters.GetType()
        ' Reaches the non-public gridView field and MoveSplitterTo method by name. Where either is
        ' missing (Mono's PropertyGrid has neither), the splitter is left where it is.
        Dim fi As FieldInfo = pgvType.GetField("gridView", BindingFlags.NonPublic Or BindingFlags.Instance)

        If fi IsNot Nothing Then
            'Get the current value of the gridView varialbe in the PropertyGrid instance
            Dim pgv As Object = fi.GetValue(Me.prpgBlastParameters)
            Dim t As Type = pgv.GetType()

            'Define the MoveSplitterTo method
            Dim met As MethodInfo = t.GetMethod( _
                    "MoveSplitterTo", _
                    BindingFlags.NonPublic Or BindingFlags.Instance)

            'Invoke the specific pgv and post the parameter in
            Dim pos As Integer = 220
            ' Moves the splitter to 220 pixels so the value column is visible on start-up.
            If met IsNot Nothing Then met.Invoke(pgv, New Object() {pos})
        End If

        'initialize graphs
        initializeGraph(Me.gphPreviewData, "X", "Y", "Review UFC Input Data")

        'initialize tssStatus
        Me.tssStatus.Text = "Ready for analysis."
        ' imgMain indexes used across the form: 0 no analysis run, 1 not ok, 2 ok with
        ' information, 3 ok.
        Me.tssStatus.Image = Me.imgMain.Images(0)


        'set font for property grid and zlimit information
        prpgBlastParameters.Font = New Font("Arial Unicode MS", 8.5, FontStyle.Regular)
        lblZLimtInfo.Font = New Font("Arial Unicode MS", 8.5, FontStyle.Regular)

        '###############################################
        '# LOAD BLAST PARAMETER DATA AND AOI VS PR AND IR DATA TO USER INTERFACE
        '###############################################

        'Blast properties
        Me.BlastProperties.Add(Me.LoadData("Pr", "Reflected Pressure", "Reflected Pressure"))
        Me.BlastProperties.Add(Me.LoadData("Pso", "Incident Pressure", "Incident Pressure"))
        Me.BlastProperties.Add(Me.LoadData("ScaledIr", "Scaled Reflected Impulse", "Scaled Reflected Impulse"))
        Me.BlastProperties.Add(Me.LoadData("ScaledIs", "Scaled Incident Impulse", "Scaled Incident Impulse"))
        Me.BlastProperties.Add(Me.LoadData("ScaledtA", "Scaled Arrival Time", "Scaled Arrival Time"))
        Me.BlastProperties.Add(Me.LoadData("Scaledto", "Scaled Positive Phase Duration", "Scaled Positive Phase Duration"))
        Me.BlastProperties.Add(Me.LoadData("ScaledtoNeg", "Scaled Negative Phase Duration", "Scaled Negative Phase Duration"))
        Me.BlastProperties.Add(Me.LoadData("PrNeg", "Negative Reflected Pressure", "Negative Reflected Pressure"))
        Me.BlastProperties.Add(Me.LoadData("PsNeg", "Negative Incident Pressure", "Negative Incident Pressure"))
        Me.BlastProperties.Add(Me.LoadData("IrNeg", "Scaled Negative Reflected Impulse", "Scaled Negative Reflected Impulse"))
        Me.BlastProperties.Add(Me.LoadData("IsNeg", "Scaled Negative Incident Impulse", "Scaled Negative Incident Impulse"))

        'Pr vs AOI (i.e the Cr_Alpha vs. Theta Curves)
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_0", "PrVsAOI-0", "Pso= 0 psi"))
        ' Value is the incident pressure in psi that labels each curve, as in the display name.
        ' The curves are added in ascending order of Value.
        Me.PrVsAOI.Last.Value = 0
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_0_2", "PrVsAOI-0.2", "Pso= 0.2 psi"))
        Me.PrVsAOI.Last.Value = 0.2
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_0_5", "PrVsAOI-0.5", "Pso= 0.5 psi"))
        Me.PrVsAOI.Last.Value = 0.5
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_1", "PrVsAOI-1", "Pso= 1 psi"))
        Me.PrVsAOI.Last.Value = 1
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_2", "PrVsAOI-2", "Pso= 2 psi"))
        Me.PrVsAOI.Last.Value = 2
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_5", "PrVsAOI-5", "Pso= 5 psi"))
        Me.PrVsAOI.Last.Value = 5
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_10", "PrVsAOI-10", "Pso= 10 psi"))
        Me.PrVsAOI.Last.Value = 10
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_20", "PrVsAOI-20", "Pso= 20 psi"))
        Me.PrVsAOI.Last.Value = 20
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_30", "PrVsAOI-30", "Pso= 30 psi"))
        Me.PrVsAOI.Last.Value = 30
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_50", "PrVsAOI-50", "Pso= 50 psi"))
        Me.PrVsAOI.Last.Value = 50
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_70", "PrVsAOI-70", "Pso= 70 psi"))
        Me.PrVsAOI.Last.Value = 70
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_100", "PrVsAOI-100", "Pso= 100 psi"))
        Me.PrVsAOI.Last.Value = 100
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_150", "PrVsAOI-150", "Pso= 150 psi"))
        Me.PrVsAOI.Last.Value = 150
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_200", "PrVsAOI-200", "Pso= 200 psi"))
        Me.PrVsAOI.Last.Value = 200
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_300", "PrVsAOI-300", "Pso= 300 psi"))
        Me.PrVsAOI.Last.Value = 300
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_400", "PrVsAOI-400", "Pso= 400 psi"))
        Me.PrVsAOI.Last.Value = 400
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_500", "PrVsAOI-500", "Pso= 500 psi"))
        Me.PrVsAOI.Last.Value = 500
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_1000", "PrVsAOI-1000", "Pso= 1000 psi"))
        Me.PrVsAOI.Last.Value = 1000
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_2000", "PrVsAOI-2000", "Pso= 2000 psi"))
        Me.PrVsAOI.Last.Value = 2000
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_3000", "PrVsAOI-3000", "Pso= 3000 psi"))
        Me.PrVsAOI.Last.Value = 3000
        Me.PrVsAOI.Add(Me.LoadData("PrVsAOI_5000", "PrVsAOI-5000", "Pso= 5000 psi"))
        Me.PrVsAOI.Last.Value = 5000

        'Ir vs AOI (i.e the ScaledIr vs. Theta Curves)
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_0", "IrVsAOI-0", "Pso= 0 psi"))
        Me.IrVsAOI.Last.Value = 0
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_0_7", "IrVsAOI-0.7", "Pso= 0.7 psi"))
        Me.IrVsAOI.Last.Value = 0.7
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_1_0", "IrVsAOI-1.0", "Pso= 1.0 psi"))
        Me.IrVsAOI.Last.Value = 1
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_1_5", "IrVsAOI-1.5", "Pso= 1.5 psi"))
        Me.IrVsAOI.Last.Value = 1.5
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_2", "IrVsAOI-2", "Pso= 2 psi"))
        Me.IrVsAOI.Last.Value = 2
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_3", "IrVsAOI-3", "Pso= 3 psi"))
        Me.IrVsAOI.Last.Value = 3
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_5", "IrVsAOI-5", "Pso= 5 psi"))
        Me.IrVsAOI.Last.Value = 5
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_10", "IrVsAOI-10", "Pso= 10 psi"))
        Me.IrVsAOI.Last.Value = 10
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_20", "IrVsAOI-20", "Pso= 20 psi"))
        Me.IrVsAOI.Last.Value = 20
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_50", "IrVsAOI-50", "Pso= 50 psi"))
        Me.IrVsAOI.Last.Value = 50
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_100", "IrVsAOI-100", "Pso= 100 psi"))
        Me.IrVsAOI.Last.Value = 100
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_200", "IrVsAOI-200", "Pso= 200 psi"))
        Me.IrVsAOI.Last.Value = 200
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_400", "IrVsAOI-400", "Pso= 400 psi"))
        Me.IrVsAOI.Last.Value = 400
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_700", "IrVsAOI-700", "Pso= 700 psi"))
        Me.IrVsAOI.Last.Value = 700
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_1000", "IrVsAOI-1000", "Pso= 1000 psi"))
        Me.IrVsAOI.Last.Value = 1000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_1500", "IrVsAOI-1500", "Pso= 1500 psi"))
        Me.IrVsAOI.Last.Value = 1500
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_2000", "IrVsAOI-2000", "Pso= 2000 psi"))
        Me.IrVsAOI.Last.Value = 2000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_3000", "IrVsAOI-3000", "Pso= 3000 psi"))
        Me.IrVsAOI.Last.Value = 3000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_4000", "IrVsAOI-4000", "Pso= 4000 psi"))
        Me.IrVsAOI.Last.Value = 4000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_5000", "IrVsAOI-5000", "Pso= 5000 psi"))
        Me.IrVsAOI.Last.Value = 5000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_6000", "IrVsAOI-6000", "Pso= 6000 psi"))
        Me.IrVsAOI.Last.Value = 6000
        Me.IrVsAOI.Add(Me.LoadData("IrVsAOI_7000", "IrVsAOI-7000", "Pso= 7000 psi"))
        Me.IrVsAOI.Last.Value = 7000

        'populate cboList with graphs
        Me.cboList.Items.Add("Blast Parameters")
        Me.cboList.Items.Add("Reflected Pressure vs Angle of Incidence")
        Me.cboList.Items.Add("Reflected Impulse vs Angle of Incidence")


    End Sub

    ''' <summary>
    ''' Parses a text resource as CSV. The first non-blank line gives the X and Y axis titles, and
    ''' every later non-blank line gives one "x,y" pair, read with a "." decimal point in any
    ''' culture. Points keep file order.
    ''' </summary>
    Private Function LoadData(ByRef myResource As String, ByRef myName As String, ByRef myDisplayName As String) As BlastProperties

        Dim BP As New BlastProperties
        Dim oStringReader As StringReader = Nothing
        Dim LineText As String = ""
        Dim values() As String

        oStringReader = New StringReader(CStr(My.Resources.ResourceManager.GetObject(myResource)))

        'load BP class
        BP.Name = myName
        BP.DisplayName = myDisplayName

        Dim iCount As Integer = 0
        While (oStringReader.Peek() <> -1)
            '  If line is empty, read the next line
            LineText = oStringReader.ReadLine().Trim()
            If String.IsNullOrEmpty(LineText) Then
                Continue While
            End If
            '  Parse the line
            values = LineText.Split(","c)
            If iCount = 0 Then
                BP.XTitle = values(0)
                BP.YTitle = values(1)
                '  First line is always the headers
                iCount += 1
            Else
                Dim xyTemp As New BlastProperties.XY
                xyTemp.X = Double.Parse(values(0), Globalization.CultureInfo.InvariantCulture)
                xyTemp.Y = Double.Parse(values(1), Globalization.CultureInfo.InvariantCulture)
                BP.Points.Add(xyTemp)
            End If
        End While

        Return BP

    End Function

#End Region

#Region "GRAPH AND DATA REVIEW ROUTINES"

    ''' <summary>
    ''' Indexes 0–2 follow the order the items are added in frmMain_Load. Index −1, set by
    ''' ClearAnalysis, falls to Case Else.
    ''' </summary>
    Private Sub cboList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboList.SelectedIndexChanged
        'plot selected graph

        'create generic objects
        Dim blastProperty As BlastProperties

        Select Case cboList.SelectedIndex
            Case 0
                'blast parameters
                'clear combo boxes, text boxes and plots
                cboPropertyData.Items.Clear()
                cboPropertyData.Text = ""
                lstvPreviewData.Items.Clear()
                lstvPreviewData.Columns(0).Text = ""
                lstvPreviewData.Columns(1).Text = ""

                Me.gphPreviewData.GraphPane.CurveList.Clear()
                Me.gphPreviewData.Invalidate()

                'add items to combo box
                For Each blastProperty In Me.BlastProperties
                    cboPropertyData.Items.Add(blastProperty.DisplayName)
                Next

            Case 1
                'Reflected pressure vs Angle of Incidence
                'clear combo boxes, text boxes and plots
                cboPropertyData.Items.Clear()
                cboPropertyData.Text = ""
                lstvPreviewData.Items.Clear()
                lstvPreviewData.Columns(0).Text = ""
                lstvPreviewData.Columns(1).Text = ""
                gphPreviewData.Invalidate()
                Me.gphPreviewData.GraphPane.CurveList.Clear()

                'reset axes (i.e. any zooming from previous plot, etc
                Me.gphPreviewData.GraphPane.XAxis.Scale.Min = 0
                Me.gphPreviewData.GraphPane.XAxis.Scale.Max = 90
                Me.gphPreviewData.GraphPane.YAxis.Scale.Min = 1
                Me.gphPreviewData.GraphPane.YAxis.Scale.Max = 14

                'add items to combo box
                For Each blastProperty In Me.PrVsAOI
                    cboPropertyData.Items.Add(blastProperty.DisplayName)
                    ' All curves of the family are drawn at once here. Picking one in
                    ' cboPropertyData later only fills the list.
                    plotData(gphPreviewData, blastProperty, "Reflected Pressure vs Angle of Incidence", False, False)
                Next

            Case 2
                'Reflected impulse vs Angle of Incidence
                'clear combo boxes, text boxes and plots
                cboPropertyData.Items.Clear()
                cboPropertyData.Text = ""
                lstvPreviewData.Items.Clear()
                lstvPreviewData.Columns(0).Text = ""
                lstvPreviewData.Columns(1).Text = ""
                gphPreviewData.Invalidate()
                Me.gphPreviewData.GraphPane.CurveList.Clear()

                'reset axes (i.e. any zooming from previous plot, etc
                Me.gphPreviewData.GraphPane.XAxis.Scale.Min = 0
                Me.gphPreviewData.GraphPane.XAxis.Scale.Max = 90
                Me.gphPreviewData.GraphPane.YAxis.Scale.Min = 1
                Me.gphPreviewData.GraphPane.YAxis.Scale.Max = 10000

                'add items to combo box
                For Each blastProperty In Me.IrVsAOI
                    cboPropertyData.Items.Add(blastProperty.DisplayName)
                    plotData(gphPreviewData, blastProperty, "Reflected Impulse vs Angle of Incidence", False, True)
                Next

            Case Else
                cboPropertyData.Items.Clear()

        End Select

    End Sub

    Private Sub cboPropertyData_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPropertyData.SelectedIndexChanged
        'display graph data in lstvPreviewData

        'create generic objects
        Dim BP As BlastProperties
        Dim lsvBlastPrp As ListViewItem
        Dim XY As BlastProperties.XY

        Select Case cboList.SelectedIndex
            Case 0 'blast properties
                ' SelectedIndex indexes the list directly, so it relies on cboPropertyData being
                ' filled in the same order as the list in cboList_SelectedIndexChanged.
                BP = Me.BlastProperties.Item(cboPropertyData.SelectedIndex)
                'set listview headers
                lstvPreviewData.Columns.Item(0).Text = BP.XTitle
                lstvPreviewData.Columns.Item(1).Text = BP.YTitle
                'clear listview
                lstvPreviewData.Items.Clear()

                For Each XY In BP.Points
                    lsvBlastPrp = New ListViewItem
                    lsvBlastPrp.Text = CStr(XY.X)
                    lsvBlastPrp.SubItems.Add(CStr(XY.Y))
                    Me.lstvPreviewData.Items.Add(lsvBlastPrp)
                Next
                'add data to graph
                Me.gphPreviewData.GraphPane.CurveList.Clear()
                ' Only the blast-property case replaces the graph with the single chosen curve.
                ' Cases 1 and 2 leave the whole family on screen.
                plotData(Me.gphPreviewData, BP, BP.Name, True, True)
            Case 1 'pr vs aoi
                Dim BP1 As BlastProperties
                BP1 = Me.PrVsAOI.Item(cboPropertyData.SelectedIndex)
                lstvPreviewData.Columns.Item(0).Text = BP1.XTitle
                lstvPreviewData.Columns.Item(1).Text = BP1.YTitle
                'clear listview
                lstvPreviewData.Items.Clear()
                For Each XY In BP1.Points
                    lsvBlastPrp = New ListViewItem
                    lsvBlastPrp.Text = CStr(XY.X)
                    lsvBlastPrp.SubItems.Add(CStr(XY.Y))
                    Me.lstvPreviewData.Items.Add(lsvBlastPrp)
                Next
            Case 2 'ir vs aoi
                Dim BP2 As BlastProperties
                BP2 = Me.IrVsAOI.Item(cboPropertyData.SelectedIndex)
                lstvPreviewData.Columns.Item(0).Text = BP2.XTitle
                lstvPreviewData.Columns.Item(1).Text = BP2.YTitle
                'clear listview
                lstvPreviewData.Items.Clear()
                For Each XY In BP2.Points
                    lsvBlastPrp = New ListViewItem
                    lsvBlastPrp.Text = CStr(XY.X)
                    lsvBlastPrp.SubItems.Add(CStr(XY.Y))
                    Me.lstvPreviewData.Items.Add(lsvBlastPrp)
                Next
            Case Else
                MsgBox("nothing")
        End Select

    End Sub


#End Region

#Region "BLAST PARAMETER COMPUTATION ROUTINES"

    'back calculation of blast parameters by pressure
    Private Function ValidateBackCalculationInput() As Boolean

        ' Checks pressure, angle and impulse, collecting every message so all problems show
        ' together in one tooltip on Button2. Returns False if any check fails. Both angle ends
        ' are allowed: 0 is fully reflected and 90 is side-on.
        Dim valid As Boolean = True
        Dim emsg As String = ""

        '################
        'VALIDATE PRESSURE
        '################

        If Not IsNumeric(Me.txtPressure.Text) Then
            emsg = emsg + "Must enter a number for pressure." & vbNewLine
            valid = False
        Else
            'check pressure for no input 
            If Me.txtPressure.Text = "" Then
                emsg = emsg + "Enter a value for pressure." & vbNewLine
                valid = False
            Else
                'check input for zero or negative values
                If Double.Parse(txtPressure.Text) <= 0 Then
                    emsg = emsg + "Pressure distance must be greater than zero." & vbNewLine
                    valid = False
                End If
            End If
        End If

        '################
        'VALIDATE ANGLE OF INCIDENCE
        '################

        If Not IsNumeric(Me.txtAOI2.Text) Then
            emsg = emsg + "Must enter a number for angle of incidence." & vbNewLine
            valid = False
        Else
            'VALIDATE input string (i.e. must be number)
            If Not IsNumeric(txtAOI2.Text) Then
                emsg = emsg + "Must enter a number for angle of incidence." & vbNewLine
                valid = False
            Else
                'check angle of incidence for no input 
                If Me.txtAOI2.Text = "" Then
                    emsg = emsg + "Enter a value for angle of incidence." & vbNewLine
                    valid = False
                Else
                    'check to make sure input is within bounds
                    If Double.Parse(txtAOI2.Text) < 0 Or Double.Parse(txtAOI2.Text) > 90 Then
                        emsg = emsg + "Angle of incidence must be between 0 (reflected) and 90 (incident) degrees." & vbNewLine
                        valid = False
                    End If
                End If
            End If
        End If

        '################
        'VALIDATE IMPULSE
        '################

        If Not IsNumeric(Me.txtImpulse.Text) Then
            emsg = emsg + "Must enter a number for impulse." & vbNewLine
            valid = False
        Else
            'check impulse for no input 
            If Me.txtImpulse.Text = "" Then
                emsg = emsg + "Enter a value for impulse." & vbNewLine
                valid = False
            Else
                'check input for zero or negative values
                If Double.Parse(txtImpulse.Text) <= 0 Then
                    emsg = emsg + "Impulse must be greater than zero." & vbNewLine
                    valid = False
                End If
            End If
        End If

        'show error message if necessary
        If valid = False Then
            DisplayToolTip(Me.Button2, "Program Notification", emsg, 0)
        End If

        Return valid
    End Function

    'blast parameter calculation
    Private Function ValidateBlastParameterInput() As Boolean

        ' Same pattern for stand-off, angle and charge mass, with messages going to a tooltip on
        ' Button1.
        Dim valid As Boolean = True
        Dim emsg As String = ""

        '################
        'VALIDATE STANDOFF
        '################

        If Not IsNumeric(Me.txtStandoff.Text) Then
            emsg = emsg + "Must enter a number for stand-off distance." & vbNewLine
            valid = False
        Else
            'check standoff for no input 
            If Me.txtStandoff.Text = "" Then
                emsg = emsg + "Enter a value for stand-off distance." & vbNewLine
                valid = False
            Else
                'check input for zero or negative values
                If Double.Parse(txtStandoff.Text) <= 0 Then
                    emsg = emsg + "Stand-off distance must be greater than zero." & vbNewLine
                    valid = False
                End If
            End If
        End If

        '################
        'ANGLE OF INCIDENCE
        '################

        If Not IsNumeric(Me.txtTheta.Text) Then
            emsg = emsg + "Must enter a number for angle of incidence." & vbNewLine
            valid = False
        Else
            'check angle of incidence for no input 
            If Me.txtTheta.Text = "" Then
                emsg = emsg + "Enter a value for angle of incidence." & vbNewLine
                valid = False
            Else
                'check to make sure input is within bounds
                If Double.Parse(txtTheta.Text) < 0 Or Double.Parse(txtTheta.Text) > 90 Then
                    emsg = emsg + "Angle of incidence must be between 0 (reflected) and 90 (incident) degrees." & vbNewLine
                    valid = False
                End If
            End If
        End If

        '################
        'TNT CHARGE WEIGHT
        '################

        If Not IsNumeric(Me.txtTNTMass.Text) Then
            emsg = emsg + "Must enter a number for TNT charge-weight." & vbNewLine
            valid = False
        Else
            'check charge weight for no input 
            If Me.txtTNTMass.Text = "" Then
                emsg = emsg + "Enter a value for TNT charge-weight." & vbNewLine
                valid = False
            Else
                'check input for zero or negative values
                If Double.Parse(txtTNTMass.Text) <= 0 Then
                    emsg = emsg + "TNT charge weight must be greater than 0." & vbNewLine
                    valid = False
                End If
            End If
        End If

        'show error message if necessary
        If valid = False Then
            DisplayToolTip(Me.Button1, "Program Notification", emsg, 0)
        End If

        Return valid
    End Function

    'calls validation and blast parameter calculation routines
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Call CalculateBlastParameters()
    End Sub

    'calculates blast parameters
    Private Sub CalculateBlastParameters()

        ' Runs before validation, so an invalid input leaves no results from the previous run on
        ' screen. It also replaces BlastParameters with a fresh object.
        ClearAnalysis()

        'validate input
        If ValidateBlastParameterInput() = False Then
            Me.tssStatus.Text = "Errors detected in input."
            Me.tssStatus.Image = Me.imgMain.Images(1)
            Exit Sub
        End If

        'local variables
        Dim R As Double
        Dim W As Double

        ' All tables work in ft, lb, psi and ms, so metric input is converted here before any
        ' lookup: 3.28084 ft per m and 2.20462 lb per kg.
        If SoftwareUnits = Units.Metric Then
            R = Double.Parse(Me.txtStandoff.Text) * METERStoFT 'convert meters to feet
            W = Double.Parse(txtTNTMass.Text) * KGtoLBS 'convert kg to lbs
        Else
            R = Double.Parse(Me.txtStandoff.Text)
            W = Double.Parse(txtTNTMass.Text)
        End If

        'store input values in blastparameters class
        Me.BlastParameters.R = R
        Me.BlastParameters.W = W

        'store angle of incidence in blastparameters class
        Dim Theta As Double = Double.Parse(Me.txtTheta.Text)
        Me.BlastParameters.Theta = Theta

        'compute scaled distance, store result in BlastParameters
        Dim Z As Double = R / W ^ (1 / 3)
        ' Z is the scaled distance in ft/lb^(1/3). Example: R = 50 ft and W = 1000 lb give W^(1/3)
        ' = 10 and Z = 5.
        Me.BlastParameters.Z = Z

        '################
        'POSTIVE PHASE 
        '################

        If Z <= 100 And Z >= 0.45 Then
            'get values for peak incident pressure and other values only if z is within bounds
            Dim Pso_temp As Double = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Incident Pressure").Points, Z)
            Me.BlastParameters.Pso = Pso_temp
            Dim ScaledtA As Double = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Arrival Time").Points, Z)
            ' Scaled times and impulses are multiplied by W^(1/3). A scaled value of 2 at W = 1000
            ' lb becomes 20.
            Dim t_a As Double = ScaledtA * W ^ (1 / 3)
            Me.BlastParameters.t_a = t_a
            Dim Scaledto As Double = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Positive Phase Duration").Points, Z)
            Dim t_o As Double = Scaledto * W ^ (1 / 3)
            Me.BlastParameters.t_o = t_o
            Dim ScaledIso As Double = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Incident Impulse").Points, Z)
            Dim Iso As Double = ScaledIso * W ^ (1 / 3)
            Me.BlastParameters.Iso = Iso
            ' −1 stands for "not yet solved" until the iteration below stores β.
            Me.BlastParameters.beta_so = -1 'initialize variable for bisection routine

            'compute reflected pressure for all scaled distances
            Dim Pr As Double 'holds dimensional pressure temporarily
            Dim Cr_alpha As Double 'holds reflection coeffecient
            Dim ScaledIr As Double 'holds scaled reflected impulse temporarily
            Dim Ir As Double 'holds dimensional reflected impulse temporarily

            ' Incident pressures below 0.2 psi give a zero reflection coefficient, reflected
            ' pressure and reflected impulse instead of a table lookup.
            If Pso_temp < 0.2 Then
                Cr_alpha = 0
                Pr = 0
                ScaledIr = 0
                Ir = 0
            Else
                ' Cr_alpha comes from the Pr-vs-angle curves keyed by Pso and angle. Pr = Cr·Pso,
                ' so Cr = 3 at Pso = 10 psi gives Pr = 30 psi.
                Cr_alpha = LinearInterpolator2D(PrVsAOI, Pso_temp, Theta)
                Pr = Cr_alpha * Pso_temp
                ' The impulse curves give a scaled reflected impulse directly, not a ratio, so it
                ' is multiplied by W^(1/3) like the other tabulated quantities.
                ScaledIr = LinearInterpolator2D(IrVsAOI, Pso_temp, Theta)
                Ir = ScaledIr * W ^ (1 / 3)
            End If

            Me.BlastParameters.Cr_alpha = Cr_alpha
            Me.BlastParameters.Pr = Pr
            Me.BlastParameters.Ir = Ir

            'solve for Beta_so
            Dim beta As Double = 2.5 'default value
            Dim iterator As Integer = 0 'iteration counter
            Dim beta_old As Double
            Do
                'store old value for comparison later
                beta_old = beta
                'compute new value
                beta = Me.BlastParameters.Pso * Me.BlastParameters.t_o * Math.Exp(-beta_old) * (beta_old * Math.Exp(beta_old) - Math.Exp(beta_old) + 1) / Me.BlastParameters.Iso / beta_old
                iterator += 1
            Loop Until (Math.Abs((beta - beta_old) / (beta_old))) < EPSILON Or iterator > 50

            'store Beta_so as global variable
            Me.BlastParameters.beta_so = beta

            'generate plotting points for incident pressure
            Dim Psot As List(Of Double())
            Psot = New List(Of Double())
            Dim xy() As Double = New Double(1) {}

            For i As Integer = 0 To 15 Step 1
                ' ReDim allocates a fresh array each pass. The list keeps references, so reusing
                ' one array would make every stored point equal the last one.
                ReDim xy(1)

                ' 16 points from t = 0 to t = t_o in steps of t_o/15, measured from arrival (t_a
                ' is not added). The last point has zero pressure.
                xy(0) = (i / 15) * Me.BlastParameters.t_o
                xy(1) = Me.BlastParameters.Pso * (1 - xy(0) / Me.BlastParameters.t_o) * Math.Exp(-xy(0) * Me.BlastParameters.beta_so / Me.BlastParameters.t_o)

                Psot.Add(xy)
            Next

            Me.BlastParameters.PsoT = Psot

            'solve for Beta_r
            beta = 2.5 'default value
            iterator = 0 'iteration counter
            Do
                'store old value for comparison later
                beta_old = beta
                'compute new value
                beta = Me.BlastParameters.Pr * Me.BlastParameters.t_o * Math.Exp(-beta_old) * (beta_old * Math.Exp(beta_old) - Math.Exp(beta_old) + 1) / Me.BlastParameters.Ir / beta_old
                iterator += 1
            Loop Until (Math.Abs((beta - beta_old) / (beta_old))) < EPSILON Or iterator > 50

            'store Beta_r as global variable
            Me.BlastParameters.beta_r = beta

            'generate plotting points for reflected pressure
            Dim PrT As List(Of Double())
            PrT = New List(Of Double())

            For i As Integer = 0 To 15 Step 1
                ReDim xy(1)

                xy(0) = (i / 15) * Me.BlastParameters.t_o
                xy(1) = Me.BlastParameters.Pr * (1 - xy(0) / Me.BlastParameters.t_o) * Math.Exp(-xy(0) * Me.BlastParameters.beta_r / Me.BlastParameters.t_o)

                PrT.Add(xy)
            Next

            Me.BlastParameters.PrT = PrT

            'Show error message for negative phase if necessary
            Dim emsg As String = ""

            '################
            'NEGATIVE PHASE 
            '################

            'toNeg
            If Z >= 0.3 And Z <= 66 Then
                ' Each negative-phase quantity has its own Z range: 0.3–66 for duration, 0.3–15
                ' for incident values and 0.3–29 for reflected values. Out of range stores −1 and
                ' adds a message, and the pulse blocks below test for that −1.
                Dim ScaledtoNeg As Double = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Negative Phase Duration").Points, Z)
                Dim toNeg As Double = ScaledtoNeg * W ^ (1 / 3)
                Me.BlastParameters.toNeg = toNeg
            Else
                Me.BlastParameters.toNeg = -1

                emsg = emsg & "Scaled distance Z out of bounds for negative phase duration calculation." & vbNewLine
            End If

            'PsNeg and IsNeg
            If Z >= 0.3 And Z <= 15 Then
                'create temporary variables
                Dim PsNeg As Double = -1 * Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Negative Incident Pressure").Points, Z)
                ' The tables hold magnitudes. Negating them, as for PsNeg above, makes
                ' negative-phase pressures and impulses negative, so the suction pulse plots below
                ' zero.
                Dim ScaledIsNeg As Double = -1 * Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Negative Incident Impulse").Points, Z)
                Dim IsNeg As Double = ScaledIsNeg * W ^ (1 / 3)

                Me.BlastParameters.PsNeg = PsNeg
                Me.BlastParameters.IsNeg = IsNeg
            Else
                Me.BlastParameters.PsNeg = -1
                Me.BlastParameters.IsNeg = -1

                emsg = emsg & "Scaled distance Z out of bounds for negative incident pressure calculation." & vbNewLine
            End If

            'PrNeg and IrNeg
            If Z >= 0.3 And Z <= 29 Then
                Dim PrNeg As Double = -1 * Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Negative Reflected Pressure").Points, Z)
                Dim ScaledIrNeg As Double = -1 * Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Negative Reflected Impulse").Points, Z)
                Dim IrNeg As Double = ScaledIrNeg * W ^ (1 / 3)

                Me.BlastParameters.PrNeg = PrNeg
                Me.BlastParameters.IrNeg = IrNeg
            Else
                Me.BlastParameters.PrNeg = -1
                Me.BlastParameters.IrNeg = -1

                emsg = emsg & "Scaled distance Z out of bounds for negative reflected pressure calculation." & vbNewLine
            End If

            Dim y_new As Double

            '################
            'NEGATIVE INCIDENT
            '################

            If Not Me.BlastParameters.IsNeg = -1 And Not Me.BlastParameters.PsNeg = -1 And Not Me.BlastParameters.toNeg = -1 Then
                ' The incident suction pulse needs all three of duration, pressure and impulse. If
                ' any was out of range, PsoT keeps only the positive phase.
                Dim counter As Integer = 0 'iteration counter

                Dim frac_new As Double 'new value to be computed in iteration loop
                Dim frac_old As Double = 0.5 'old value to be compared with old to determine error between iterations
                'compute new value for s*
                With Me.BlastParameters
                    ' The bracket reduces to 9·T/16 with T = toNeg·frac, because 3 − 8 + 6 = 1.
                    ' The residual is therefore linear in frac, with root frac = 16·IsNeg /
                    ' (9·PsNeg·toNeg). Evaluated at frac = 0.5, this starting value comes out at
                    ' twice that root.
                    frac_old = .IsNeg / (.PsNeg * 9 * (.toNeg * frac_old) ^ 2 * (3 * (.toNeg * frac_old) ^ 2 - 8 * (.toNeg * frac_old) ^ 2 + 6 * (.toNeg * frac_old) ^ 2) / (16 * (.toNeg * frac_old) ^ 3))
                End With

                Dim y_old As Double = Me.BlastParameters.PsNeg * 9 * (Me.BlastParameters.toNeg * frac_old) ^ 2 * (3 * (Me.BlastParameters.toNeg * frac_old) ^ 2 - 8 * (Me.BlastParameters.toNeg * frac_old) ^ 2 + 6 * (Me.BlastParameters.toNeg * frac_old) ^ 2) / (16 * (Me.BlastParameters.toNeg * frac_old) ^ 3) - Me.BlastParameters.IsNeg
                Dim frac_new2 As Double = 1.1 * frac_old
                Dim y_new2 As Double = Me.BlastParameters.PsNeg * 9 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 * (3 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 - 8 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 + 6 * (Me.BlastParameters.toNeg * frac_new2) ^ 2) / (16 * (Me.BlastParameters.toNeg * frac_new2) ^ 3) - Me.BlastParameters.IsNeg 'function

                'secant search for s* 
                Do
                    ' With a linear residual, the first secant step lands on the root up to
                    ' rounding, so the loop normally ends after one pass. The 50-pass cap only
                    ' matters if rounding keeps |y_new| at or above 0.001.
                    With Me.BlastParameters
                        'compute new value
                        frac_new = frac_new2 - y_new2 * (frac_new2 - frac_old) / (y_new2 - y_old)
                        y_new = .PsNeg * 9 * (.toNeg * frac_new) ^ 2 * (3 * (.toNeg * frac_new) ^ 2 - 8 * (.toNeg * frac_new) ^ 2 + 6 * (.toNeg * frac_new) ^ 2) / (16 * (.toNeg * frac_new) ^ 3) - .IsNeg
                    End With

                    'replace old values with newly computed values
                    frac_old = frac_new2
                    y_old = y_new2
                    frac_new2 = frac_new
                    y_new2 = y_new
                    counter = counter + 1

                Loop Until Math.Abs(y_new) < EPSILON Or counter > 50

                'generate points for negative incident pressure plot

                'store plot points
                With Me.BlastParameters
                    ' Starts at i = 1 because the positive curve already ends with a zero at t_o.
                    ' These points are appended after it, so the combined list stays in increasing
                    ' time.
                    For i As Integer = 1 To 15 Step 1
                        ReDim xy(1)

                        ' Cubic suction pulse p = PsNeg·27/4·x·(1 − x)², with x =
                        ' tdum/(toNeg·frac). It is zero at both ends and peaks at exactly PsNeg at
                        ' x = 1/3. Its area is 9/16·PsNeg·toNeg·frac, which is why the search
                        ' above matches that expression to IsNeg. Example: PsNeg = −2 psi, IsNeg =
                        ' −9 psi-ms and toNeg = 16 ms give frac = 0.5, an 8 ms pulse.
                        xy(0) = .t_o + (i / 15) * .toNeg * frac_new
                        Dim tdum As Double = xy(0) - .t_o
                        xy(1) = .PsNeg * 27 / 4 * (tdum / .toNeg / frac_new) * (1 - (tdum / .toNeg / frac_new)) ^ 2

                        .PsoT.Add(xy)
                    Next
                End With
            End If

            '################
            'NEGATIVE REFLECTED
            '################

            If Not Me.BlastParameters.IrNeg = -1 And Not Me.BlastParameters.PrNeg = -1 And Not Me.BlastParameters.toNeg = -1 Then
                Dim counter As Integer = 0 'iteration counter
                Dim frac_new As Double 'new value to be computed in iteration loop
                Dim frac_old As Double = 0.5 'old value to be compared with old to determine error between iterations
                'compute new value for s*
                With Me.BlastParameters
                    frac_old = .IrNeg / (.PrNeg * 9 * (.toNeg * frac_old) ^ 2 * (3 * (.toNeg * frac_old) ^ 2 - 8 * (.toNeg * frac_old) ^ 2 + 6 * (.toNeg * frac_old) ^ 2) / (16 * (.toNeg * frac_old) ^ 3))
                End With
                Dim y_old As Double = Me.BlastParameters.PrNeg * 9 * (Me.BlastParameters.toNeg * frac_old) ^ 2 * (3 * (Me.BlastParameters.toNeg * frac_old) ^ 2 - 8 * (Me.BlastParameters.toNeg * frac_old) ^ 2 + 6 * (Me.BlastParameters.toNeg * frac_old) ^ 2) / (16 * (Me.BlastParameters.toNeg * frac_old) ^ 3) - Me.BlastParameters.IrNeg

                Dim frac_new2 As Double = 1.1 * frac_old
                Dim y_new2 As Double = Me.BlastParameters.PrNeg * 9 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 * (3 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 - 8 * (Me.BlastParameters.toNeg * frac_new2) ^ 2 + 6 * (Me.BlastParameters.toNeg * frac_new2) ^ 2) / (16 * (Me.BlastParameters.toNeg * frac_new2) ^ 3) - Me.BlastParameters.IrNeg 'function

                'secant search for s* 
                Do
                    With Me.BlastParameters
                        'compute new value
                        frac_new = frac_new2 - y_new2 * (frac_new2 - frac_old) / (y_new2 - y_old)
                        y_new = .PrNeg * 9 * (.toNeg * frac_new) ^ 2 * (3 * (.toNeg * frac_new) ^ 2 - 8 * (.toNeg * frac_new) ^ 2 + 6 * (.toNeg * frac_new) ^ 2) / (16 * (.toNeg * frac_new) ^ 3) - .IrNeg
                    End With
                    'replace old values with newly computed values
                    frac_old = frac_new2
                    y_old = y_new2
                    frac_new2 = frac_new
                    y_new2 = y_new
                    counter = counter + 1

                Loop Until Math.Abs(y_new) < EPSILON Or counter > 50

                'generate points for negative reflected pressure plot
                With Me.BlastParameters
                    For i As Integer = 1 To 15 Step 1
                        ReDim xy(1)

                        xy(0) = .t_o + (i / 15) * .toNeg * frac_new
                        Dim tdum As Double = xy(0) - .t_o
                        xy(1) = .PrNeg * 27 / 4 * (tdum / .toNeg / frac_new) * (1 - (tdum / .toNeg / frac_new)) ^ 2

                        .PrT.Add(xy)
                    Next
                End With

            End If


            '################
            'OUTPUT RESULTS
            '################

            'display BlastParameters class in property grid
            prpgBlastParameters.SelectedObject = BlastParameters

            'plot graphs using PsoT_Plot and PrT_Plot
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PsoT_Plot, "Incident pressure", 0, 1, False, System.Drawing.Color.Black, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PrT_Plot, "Reflected pressure", 0, 1, False, System.Drawing.Color.Red, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)

            'display error message box if necessary
            If Not emsg = "" Then
                ' A non-empty message here means the positive phase was computed but some
                ' negative-phase results were skipped. The status then uses image 2.
                Me.tssStatus.Text = "Analysis complete with errors."
                Me.tssStatus.Image = Me.imgMain.Images(2)
                DisplayToolTip(Me.Button1, "Program Notification", emsg, 0)
            Else
                Me.tssStatus.Text = "Analysis OK"
                Me.tssStatus.Image = Me.imgMain.Images(3)
            End If

        Else
            'display error message if blast parameters cannot be computed
            Me.tssStatus.Text = "Unable to run analysis."
            Me.tssStatus.Image = Me.imgMain.Images(1)
            DisplayToolTip(Me.Button1, "Program Notification", "Scaled distance Z not within bounds of pressure calculation.", 0)
        End If
    End Sub

#End Region

#Region "UNIT SYSTEM CONVERSION ROUTINES"

    'switch to metric units
    Private Sub MetricToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MetricToolStripMenuItem.Click
        'switch unit criteria to metric

        If SoftwareUnits = Units.Metric Then
            'exit sub if units already set to metric
            Exit Sub
        Else
            ' Reaching here means the units really change. ChangeLabelUnits converts the text box
            ' values each time it runs, so running it without a change would convert them twice.
            MetricToolStripMenuItem.Checked = True
            USCustomaryToolStripMenuItem.Checked = False

            SoftwareUnits = Units.Metric
            ' The existing results object is kept and only told the new units. ChangeLabelUnits
            ' then redraws the curves from PsoT_Plot and PrT_Plot instead of recomputing.
            BlastParameters.Units = SoftwareUnits

            tsdUnits.Text = "Metric"
            ChangeLabelUnits()
        End If
    End Sub

    'switch to US customary units
    Private Sub USCustomaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles USCustomaryToolStripMenuItem.Click
        'switch unit criteria to U.S. customary

        If SoftwareUnits = Units.USCustomary Then
            'exit sub if units already set to us customary
            Exit Sub
        Else
            MetricToolStripMenuItem.Checked = False
            USCustomaryToolStripMenuItem.Checked = True

            SoftwareUnits = Units.USCustomary
            BlastParameters.Units = SoftwareUnits

            tsdUnits.Text = "US Customary"
            ChangeLabelUnits()
        End If
    End Sub

    'change unit labels
    Private Sub ChangeLabelUnits()
        ' Converts the inputs that hold a number (others stay as typed) and rounds to one decimal,
        ' so repeated switching drifts: 10 ft becomes 3.0 m and then 9.8 ft.
        If SoftwareUnits = Units.Metric Then
            'change lables
            Me.lblStandoffUnit.Text = "m"
            'convert input values
            If IsNumeric(Me.txtStandoff.Text) Then
                Me.txtStandoff.Text = (Double.Parse(Me.txtStandoff.Text) / METERStoFT).ToString("N1")
                ' Updating the tracking string stops a later Leave event from treating the
                ' conversion as a user edit and clearing the results.
                Me.myStandOff = Me.txtStandoff.Text
            End If

            'change labels
            Me.lblTNTMassUnit.Text = "kg"
            'convert input values
            If IsNumeric(Me.txtTNTMass.Text) Then
                Me.txtTNTMass.Text = (Double.Parse(Me.txtTNTMass.Text) / KGtoLBS).ToString("N1")
                Me.myTNTMass = Me.txtTNTMass.Text
            End If

            'change labels
            Me.lblPressureUnit.Text = "kPa"
            'convert input values
            If IsNumeric(Me.txtPressure.Text) Then
                ' KPAtoPSI is psi per kPa, so dividing psi by it gives kPa: 10 psi
                ' becomes 68.9 kPa. Pressure and impulse have no tracking string, so edits to them
                ' never clear results.
                Me.txtPressure.Text = (Double.Parse(Me.txtPressure.Text) / KPAtoPSI).ToString("N1")
            End If

            'change labels
            Me.lblImpulseUnit.Text = "kPa-ms"
            'convert input values
            If IsNumeric(Me.txtImpulse.Text) Then
                ' Impulse uses the same factor, psi-ms to kPa-ms; time stays in ms.
                Me.txtImpulse.Text = (Double.Parse(Me.txtImpulse.Text) / KPAtoPSI).ToString("N1")
            End If

            'adjust graph unit labels and data
            initializeGraph(gphPressureTimeHistory, "Time (ms)", "Pressure (kPa)", "Pressure Time-History")

            'clear plot, and plot new data
            Me.gphPressureTimeHistory.GraphPane.CurveList.Clear()
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PsoT_Plot, "Incident pressure", 0, 1, False, System.Drawing.Color.Black, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PrT_Plot, "Reflected pressure", 0, 1, False, System.Drawing.Color.Red, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)
            'update property grid
            prpgBlastParameters.Refresh()

            'change zlimit information
            Me.lblZLimtInfo.Text = "The following bounds are placed on" & vbNewLine & "Scaled Distance, Z (m/kg⅓)" & vbNewLine & "used in the program:"

            Me.ListView1.Items.Clear()

            ' These limits are the US bounds below multiplied by 0.3048/2.20462^(1/3) ≈ 0.397:
            ' 0.45 → 0.18, 100 → 39.7, 15 → 5.9, 29 → 11.5. They are display text only; the checks
            ' in CalculateBlastParameters use the US values.
            Dim item As New ListViewItem("Positive Phase")
            item.SubItems.Add("0.18")
            item.SubItems.Add("39.7")
            Me.ListView1.Items.Add(item)

            Dim item2 As New ListViewItem("Negative Incident")
            item2.SubItems.Add("0.12")
            item2.SubItems.Add("5.9")
            Me.ListView1.Items.Add(item2)

            Dim item3 As New ListViewItem("Negative Reflected")
            item3.SubItems.Add("0.12")
            item3.SubItems.Add("11.5")
            Me.ListView1.Items.Add(item3)

        ElseIf SoftwareUnits = Units.USCustomary Then
            'change lables
            Me.lblStandoffUnit.Text = "ft"
            'convert input values
            If IsNumeric(Me.txtStandoff.Text) Then
                Me.txtStandoff.Text = (Double.Parse(Me.txtStandoff.Text) * METERStoFT).ToString("N1")
                Me.myStandOff = Me.txtStandoff.Text
            End If

            'change labels
            Me.lblTNTMassUnit.Text = "lbs"
            'convert input values
            If IsNumeric(Me.txtTNTMass.Text) Then
                Me.txtTNTMass.Text = (Double.Parse(Me.txtTNTMass.Text) * KGtoLBS).ToString("N1")
                Me.myTNTMass = Me.txtTNTMass.Text
            End If

            'change labels
            Me.lblPressureUnit.Text = "psi"
            'convert input values
            If IsNumeric(Me.txtPressure.Text) Then
                Me.txtPressure.Text = (Double.Parse(Me.txtPressure.Text) * KPAtoPSI).ToString("N1")
            End If

            'change labels
            Me.lblImpulseUnit.Text = "psi-ms"
            'convert input values
            If IsNumeric(Me.txtImpulse.Text) Then
                Me.txtImpulse.Text = (Double.Parse(Me.txtImpulse.Text) * KPAtoPSI).ToString("N1")
            End If


            'adjust graph unit labels and data
            initializeGraph(gphPressureTimeHistory, "Time (ms)", "Pressure (psi)", "Pressure Time-History")

            'clear plot, and plot new data
            Me.gphPressureTimeHistory.GraphPane.CurveList.Clear()
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PsoT_Plot, "Incident pressure", 0, 1, False, System.Drawing.Color.Black, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)
            plotData(Me.gphPressureTimeHistory, Me.BlastParameters.PrT_Plot, "Reflected pressure", 0, 1, False, System.Drawing.Color.Red, 4, System.Drawing.Drawing2D.DashStyle.Solid, False)
            'update property grid
            prpgBlastParameters.Refresh()

            'change zlimit information
            Me.lblZLimtInfo.Text = "The following bounds are placed on" & vbNewLine & "Scaled Distance, Z (ft/lb⅓)" & vbNewLine & "used in the program:"

            Me.ListView1.Items.Clear()

            ' These values must stay in step with the Z checks in CalculateBlastParameters, which
            ' enforce them. The negative-duration limit of 66 is not listed.
            Dim item As New ListViewItem("Positive Phase")
            item.SubItems.Add("0.45")
            item.SubItems.Add("100")
            Me.ListView1.Items.Add(item)

            Dim item2 As New ListViewItem("Negative Incident")
            item2.SubItems.Add("0.3")
            item2.SubItems.Add("15")
            Me.ListView1.Items.Add(item2)

            Dim item3 As New ListViewItem("Negative Reflected")
            item3.SubItems.Add("0.3")
            item3.SubItems.Add("29")
            Me.ListView1.Items.Add(item3)

        End If
        ' Axes go back to automatic so the redrawn curves are scaled to the new units.
        Call ResetAxes(gphPressureTimeHistory)
    End Sub

#End Region

#Region "RESET RESULTS ROUTINES"

    'clears results in main form 
    Private Sub ClearResults()
        ' Handler for the Clear Results menu item. The tracking strings are emptied along with the
        ' text, so the next Leave compares against an empty string.
        Me.txtStandoff.Text = ""
        Me.txtStandoff.Modified = True
        Me.myStandOff = ""

        Me.txtTNTMass.Text = ""
        Me.txtTNTMass.Modified = False
        Me.myTNTMass = ""

        Me.txtTheta.Text = ""
        Me.txtTheta.Modified = False
        Me.myAOI = ""

        Call ClearAnalysis()
    End Sub

    'display custom context menu for prT plot
    Private Sub MyContextMenuBuilderPrT(ByVal control As ZedGraphControl, ByVal menuStrip As System.Windows.Forms.ContextMenuStrip, ByVal mousePt As System.Drawing.Point, ByVal objState As ZedGraphControl.ContextMenuObjectState) Handles gphPressureTimeHistory.ContextMenuBuilder
        'this routine handles creating custom context menu items

        'create items for menu strip
        Dim space As New ToolStripSeparator
        space.Name = "Line1"
        space.Tag = "Line1"
        space.Text = "Line1"

        Dim clearResultsItem As New ToolStripMenuItem
        ' ClearResults takes no parameters; relaxed delegate conversion lets it serve as the Click
        ' handler.
        AddHandler clearResultsItem.Click, AddressOf ClearResults
        clearResultsItem.Text = "Clear Results"

        'add these to primary context menu collection
        menuStrip.Items.Insert(0, clearResultsItem)

        ' The copy submenu only appears when the graph has curves. Each entry's Tag holds the
        ' curve index that CopyPlotDataToClipboard reads back.
        If control.GraphPane.CurveList.Count > 0 Then
            'copy CSV data column to clipboard
            Dim copyDataItem As New ToolStripMenuItem
            copyDataItem.Name = "copy_CSV_data"
            copyDataItem.Tag = control.Name
            copyDataItem.Text = "Copy data"

            Dim curveItem As ToolStripMenuItem

            For i As Integer = 0 To control.GraphPane.CurveList.Count - 1 Step 1
                curveItem = New ToolStripMenuItem
                curveItem.Text = control.GraphPane.CurveList(i).Label.Text
                curveItem.Tag = i
                AddHandler curveItem.Click, AddressOf CopyPlotDataToClipboard
                copyDataItem.DropDownItems.Add(curveItem)
            Next

            menuStrip.Items.Insert(0, copyDataItem)
            ' In both branches the separator lands after the custom items and the first built-in
            ' ZedGraph item.
            menuStrip.Items.Insert(3, space)
        Else
            menuStrip.Items.Insert(2, space)
        End If

        'modify "Copy" text
        menuStrip.Items("copy").Text = "Copy image"
    End Sub

    'copy data from the pressure time-history graph
    Private Sub CopyPlotDataToClipboard(ByVal sender As Object, ByVal e As System.EventArgs)


        ' Copies one curve of the pressure time-history graph as tab-separated text: the curve
        ' label, the axis titles, then one X-tab-Y line per point, so it pastes into spreadsheet
        ' columns. sender.Tag is read late-bound and must be the curve index set in the context
        ' menu builder.
        Dim MyStringBuilder As New StringBuilder
        Dim MyItem As PointPair

        'load graphs to be copied
        Dim MyGraph As ZedGraphControl
        'set graph type to copy
        MyGraph = gphPressureTimeHistory

        'copy graph data
        If MyGraph.GraphPane.CurveList.Count = 0 Then
            MsgBox("No data to copy!", MsgBoxStyle.Exclamation, "Warning")
        Else
            Dim i As Integer = 0

            'add header information (i.e. name of curve)
            MyStringBuilder.AppendLine(MyGraph.GraphPane.CurveList.Item(sender.tag).Label.Text)
            'add header information (i.e. X and Y axis title)
            MyStringBuilder.AppendLine(MyGraph.GraphPane.XAxis.Title.Text & vbTab & MyGraph.GraphPane.YAxis.Title.Text)

            'add data
            For i = 0 To MyGraph.GraphPane.CurveList.Item(sender.tag).Points.Count - 1 Step 1
                MyItem = MyGraph.GraphPane.CurveList.Item(sender.tag).Points(i)
                MyStringBuilder = MyStringBuilder.AppendLine(MyItem.X & vbTab & MyItem.Y)
            Next

            'display results with campatible format for paste into spreadsheet or winedt
            My.Computer.Clipboard.SetText(MyStringBuilder.ToString)

        End If

        'remove graph focus
        MyGraph = Nothing

    End Sub

#End Region

#Region "TEXTBOX LEAVE EVENTS - ROUTINES CHECK IF NEW INPUTS WERE MADE, AND CLEAR ANALYSIS IF TRUE"

    'check if user made modification to stand-off distance textbox
    Private Sub txtStandoff_Leave(sender As Object, e As System.EventArgs) Handles txtStandoff.Leave
        ' Only an actual change clears the analysis, so tabbing through fields keeps current
        ' results. Results are never left beside inputs they were not computed from.
        If Not Me.myStandOff = Me.txtStandoff.Text Then
            Me.txtStandoff.Modified = True
            Me.myStandOff = Me.txtStandoff.Text

            'since input was modified, clear analysis
            Call ClearAnalysis()
        Else
            Me.txtStandoff.Modified = False
        End If
    End Sub

    'check if user made modification to TNT mass textbox
    Private Sub txtTNTMass_Leave(sender As Object, e As System.EventArgs) Handles txtTNTMass.Leave
        If Not Me.myTNTMass = Me.txtTNTMass.Text Then
            Me.txtTNTMass.Modified = True
            Me.myTNTMass = Me.txtTNTMass.Text

            'since input was modified, clear analysis
            Call ClearAnalysis()
        Else
            Me.txtTNTMass.Modified = False
        End If
    End Sub

    'check if user made modification to angle of incidence textbox
    Private Sub txtTheta_Leave(sender As Object, e As System.EventArgs) Handles txtTheta.Leave
        If Not Me.myAOI = Me.txtTheta.Text Then
            Me.txtTheta.Modified = True
            Me.myAOI = Me.txtTheta.Text

            'since input was modified, clear analysis
            Call ClearAnalysis()
        Else
            Me.txtTheta.Modified = False
        End If
    End Sub

#End Region

#Region "CLEAR GRAPHS AND RESULTS FORM"

    'clears graphs and results form
    Private Sub ClearAnalysis()

        'reinitialize blast parameter class
        Dim BP As New clsBlastParameters(SoftwareUnits)
        ' A fresh results object in the current units replaces the old one. The property grid is
        ' detached below so it no longer shows the discarded object.
        BlastParameters = BP

        '##################
        'clear graphs
        '##################

        'pressure graph in tabpage1
        Me.gphPressureTimeHistory.GraphPane.CurveList.Clear()

        'preview data graph in tabpage2
        Me.gphPreviewData.GraphPane.CurveList.Clear()

        'reset axis on both graphs
        Call ResetAxes(gphPressureTimeHistory)
        Call ResetAxes(gphPreviewData)

        '##################
        'Clear property grid
        '##################
        prpgBlastParameters.SelectedObject = Nothing

        '##################
        'TABPAGE 2
        '##################

        'clear list view 
        Me.lstvPreviewData.Items.Clear()
        Me.lstvPreviewData.Columns.Item(0).Text = "X"
        Me.lstvPreviewData.Columns.Item(1).Text = "Y"

        'display tabpage1 on each run
        Me.tabMain.SelectedIndex = 0

        'reset analysis image
        tssStatus.Text = "Ready for analysis."
        tssStatus.Image = Me.imgMain.Images(0)

        'reset pressure drop downs
        Me.cboList.SelectedIndex = -1
        ' cboList was set to −1 just above, and its handler's Case Else has already emptied
        ' cboPropertyData.
        Me.cboPropertyData.SelectedIndex = -1
    End Sub

    'reset X-Y axes of a graph
    Private Sub ResetAxes(ByRef graph As ZedGraphControl)
        'reset graphs to default axis settings
        With graph.GraphPane.XAxis
            ' Returns every scale setting to automatic, undoing fixed limits and any zoom.
            ' AxisChange recalculates the scales before the redraw.
            .Scale.MinAuto = True
            .Scale.MaxAuto = True
            .Scale.MajorStepAuto = True
            .Scale.MinorStepAuto = True
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True
        End With


        With graph.GraphPane.YAxis
            .Scale.MinAuto = True
            .Scale.MaxAuto = True
            .Scale.MajorStepAuto = True
            .Scale.MinorStepAuto = True
            .CrossAuto = True
            .Scale.MagAuto = True
            .Scale.FormatAuto = True
        End With
        graph.AxisChange()
        graph.Invalidate()

    End Sub

#End Region

#Region "DISPLAY ABOUT AND HELP FORMS"

    'display about form
    Private Sub AboutBPCToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutBPCToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    'launch help file
    Private Sub ViewHelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewHelpToolStripMenuItem.Click
        Try
            ' The relative path is resolved against the current working directory. Any failure to
            ' open lands in the message below.
            OpenWithDesktop("OverPressure Help File.pdf")
        Catch ex As Exception
            MsgBox("Cannot open file ""OverPressure Help File.pdf"" in the root install directory. Please trying reinstalling the program and try again.", MsgBoxStyle.OkOnly, "Error opening help file!")
        End Try
    End Sub

#End Region

#Region "DISPLAY OTHER WEBSIES AND CONTACT ME ROUTINES - DIRECT USER TO WEBSITES"

    'hand a file or address to the desktop's opener (xdg-open where the platform is Unix)
    Private Sub OpenWithDesktop(target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            If Not target.Contains(":") AndAlso Not IO.File.Exists(target) Then Throw New IO.FileNotFoundException("File not found", target)
            System.Diagnostics.Process.Start("xdg-open", """" & target & """")
        Else
            System.Diagnostics.Process.Start(target)
        End If
    End Sub

    Private Sub HttpwwwgarsaviocaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HttpwwwgarsaviocaToolStripMenuItem.Click
        OpenWithDesktop("http://www.blast-research.example/")
    End Sub

    Private Sub HttpwwwericwellerexcomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HttpwwwericwellerexcomToolStripMenuItem.Click
        OpenWithDesktop("http://www.author-site.example/")
    End Sub

    Private Sub ContactMeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContactMeToolStripMenuItem.Click
        OpenWithDesktop("mailto:contact@author-site.example?subject=BPC Software Contact Email&body=I have a question or compliment!")
    End Sub

    Private Sub GetUFC0334002ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GetUFC0334002ToolStripMenuItem.Click
        OpenWithDesktop("http://www.wbdg.org/ccb/DOD/UFC/ufc_3_340_02.pdf")
    End Sub

#End Region

#Region "CHECK FOR UPDATE ROUTINE"
    'check for new updates
    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click

        'Try to grab file with current version info
        Dim request As HttpWebRequest = WebRequest.Create("http://www.blast-research.example/download/BPCversion.txt")
        ' Any network or read failure lands in the Catch and shows one generic message.
        Try
            Dim response As HttpWebResponse = request.GetResponse()
            Dim sr As New StreamReader(response.GetResponseStream())
            Dim temp As String = sr.ReadToEnd

            'Get current version number from settings as string
            Dim localVersion As String = My.Settings.Version

            'convert version numbers as string to values
            Dim LocalVersionValue As Version = New Version(localVersion)
            ' Versions are compared part by part, so "1.1" is newer than "1.0.0".
            Dim ServerVersionValue As Version = New Version(temp.Trim())

            'Compare version numbers
            If LocalVersionValue >= ServerVersionValue Then
                'Display no updates are available
                MessageBox.Show("Your version of Blast Pressure Calculator (v" & localVersion & ") is up to date.", "BPC", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                'Display message an update is available
                MessageBox.Show("A newer version of Blast Pressure Calculator  is available. Please visit http://www.author-site.example/ to download the latest version.", "BPC", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            response.Close()
            request = Nothing


        Catch ex As Exception
            'Display error message
            MessageBox.Show("Cannot check for the latest version of Blast Pressure Calculator." & vbNewLine & "Please check your network connection, or try again later.", "BPC", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region "DISPLAY CORRECT PANEL BASED ON BLAST THREAT SELECTION"
    Private Sub cboAnalysisType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAnalysisType.SelectedIndexChanged
        If cboAnalysisType.SelectedIndex = 0 Then
            Me.panelBlastParameters.Visible = True
            Me.panelBlastThreat.Visible = False
        ElseIf cboAnalysisType.SelectedIndex = 1 Then
            Me.panelBlastParameters.Visible = False
            Me.panelBlastThreat.Visible = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Back-calculates charge mass and stand-off from a target pressure, impulse and angle by
    ''' bisection on Z. It writes them to the forward inputs and reruns CalculateBlastParameters.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

        Call ClearAnalysis()

        'Function to iterate for scaled distance Z for each AOI in
        'PrVsAOI then find Z, Cr, alpha that match the given Pso and
        'Theta and form the Pr, Zsolution vector.  Once the
        'vector is formed, it is interated again to determine the
        'solution pair of scaled distance Z and reflection coefficient.

        Dim theta, p0, i0, PsoTrial, W, standoff As Double
        Dim ZLow, ZHigh, ZVal, ScaledImpulse As Double
        Dim ZSolution, PsoSolution As Double 'solution scaled distance and matching incident pressure
        Dim iterator As Integer 'iteration counter




        'calculates blast parameters
        If Not ValidateBackCalculationInput() Then
            Me.tssStatus.Text = "Errors detected in input."
            Me.tssStatus.Image = Me.imgMain.Images(1)
            Exit Sub
        End If


        ' The angle needs no conversion. Pressure and impulse go to psi and psi-ms for the tables.
        If SoftwareUnits = Units.Metric Then
            p0 = Double.Parse(Me.txtPressure.Text) * KPAtoPSI  'convert from kPa to psi
            i0 = Double.Parse(Me.txtImpulse.Text) * KPAtoPSI 'convert kPa-ms to psi-ms
            theta = Double.Parse(Me.txtAOI2.Text)

        Else
            p0 = Double.Parse(Me.txtPressure.Text)
            i0 = Double.Parse(Me.txtImpulse.Text)
            theta = Double.Parse(Me.txtAOI2.Text)
        End If

        'Top part of the function, looking to match pressures

        'Part 1 of pressure back calculation
        'PROCEDURE = First find Z that match the Pso value

        If theta = 90 Then

            ' At 90 degrees the target is the incident pressure itself. Pressure falls as Z grows,
            ' so a computed value below the target moves the upper bound down. The search covers
            ' the positive-phase range 0.45–100 and accepts a 0.1% relative match.
            ZLow = 0.45
            ZHigh = 100
            ZVal = 0
            iterator = 0
            Do While iterator <= 51
                'compute scaled distance
                ZVal = (ZLow + ZHigh) * 0.5

                'see if that ZVal gives us a pso value matching the required pressure. If so, keep the solution
                'At the end of the iteration sequence, compute the required charge weight W and stand-off distance R and theta
                'solve problem backwards.


                'compute the test Pso value for given Z
                PsoTrial = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Incident Pressure").Points, ZVal)

                ' p0 is above zero after validation, so the relative error is defined.
                If Math.Abs((PsoTrial - p0) / p0) <= EPSILON Then
                    ZSolution = ZVal
                    Exit Do
                End If

                'increase the iterator
                iterator += 1

                'begin bisection search
                If PsoTrial < p0 Then ZHigh = ZVal Else ZLow = ZVal

            Loop

            'check if solution was found properly, if so, move into impulse section
            If iterator >= 51 Then
                ' Reaching 51 passes without a match means the target pressure lies outside what
                ' the table gives between Z = 0.45 and 100.
                MsgBox("Cannot solve for pressure!")
                Me.tssStatus.Text = "Errors detected in input."
                Me.tssStatus.Image = Me.imgMain.Images(1)
                Exit Sub
            Else
                'Part 2 of the back calculation function
                'I0, Theta and the distance Z has now been obtained in the
                'Part 1 of this function
                'use the scaled impulse to find W, then R

                'Set up initial conditions
                ScaledImpulse = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Scaled Incident Impulse").Points, ZSolution)
                W = (i0 / ScaledImpulse) ^ 3
                'Compute the distance from the Incident Case
                standoff = ZSolution * W ^ (1 / 3)

                If SoftwareUnits = Units.Metric Then
                    ' The US result is rounded to one decimal before conversion to metric. The
                    ' forward run below uses these rounded inputs, so its pressure can differ
                    ' slightly from the target.
                    Me.txtStandoff.Text = CStr(CDbl(standoff.ToString("N1")) / METERStoFT) 'convert from feet to meters
                    Me.txtTNTMass.Text = CStr(CDbl(W.ToString("N1")) / KGtoLBS) 'convert from lbs to kg
                    Me.txtTheta.Text = theta.ToString("N1")
                ElseIf SoftwareUnits = Units.USCustomary Then
                    Me.txtStandoff.Text = standoff.ToString("N1")
                    Me.txtTNTMass.Text = W.ToString("N1")
                    Me.txtTheta.Text = theta.ToString("N1")
                End If

                ' CalculateBlastParameters clears the analysis and validates again, working from
                ' the text boxes just written, and sets the status for that run.
                Call CalculateBlastParameters()
            End If


        ElseIf theta < 90 Then

            'AOI is between 0 and 90 degrees

            'Set the initial conditions
            ZLow = 0.45
            ' Below 90 degrees the match is on the reflected pressure Pso·Cr(Pso, theta), with Pso
            ' read at the trial Z. Bounds and tolerance are as in the side-on case.
            ZHigh = 100
            ZVal = 0
            iterator = 0

            ' At most 51 passes here; the check below treats 51 as no match.
            Do While iterator <= 50
                'Compute Z
                ZVal = (ZLow + ZHigh) * 0.5
                'Compute incident pressure for Z after bi-section iteration
                PsoTrial = Linterp_Standard_Binary_Search(Me.BlastProperties.Find(Function(x) x.Name = "Incident Pressure").Points, ZVal)

                ' cr is the reflection coefficient for the incident pressure at the trial Z.
                Dim cr As Double = LinearInterpolator2D(PrVsAOI, PsoTrial, theta)
                Dim PRVAL As Double = PsoTrial * cr
                If Math.Abs((PRVAL - p0) / p0) <= EPSILON Then
                    ZSolution = ZVal
                    ' PsoSolution keeps that incident pressure because it is the first key of the
                    ' impulse curves used below.
                    PsoSolution = PsoTrial
                    Exit Do
                End If

                iterator += 1
                If PRVAL < p0 Then ZHigh = ZVal Else ZLow = ZVal
            Loop

            ' Hack to test if solution pair of Zsolution and CrAlpha
            If iterator >= 51 Then
                MsgBox("Cannot solve for reflected pressure!")
                Me.tssStatus.Text = "Errors detected in input."
                Me.tssStatus.Image = Me.imgMain.Images(1)
                Exit Sub
            Else


                'I0, Theta and the distance Z has now been obtained in the
                'Part 1 of this function
                'PROCEDURE = find Ir then determine W and R

                'Set up initial conditions
                ScaledImpulse = LinearInterpolator2D(IrVsAOI, PsoSolution, theta)
                W = (i0 / ScaledImpulse) ^ 3
                'Compute the Actual distance
                standoff = ZSolution * W ^ (1 / 3)


                If SoftwareUnits = Units.Metric Then
                    Me.txtStandoff.Text = CStr(CDbl(standoff.ToString("N1")) / METERStoFT)  'convert from feet to meters
                    Me.txtTNTMass.Text = CStr(CDbl(W.ToString("N1")) / KGtoLBS) 'convert from lbs to kg
                    Me.txtTheta.Text = theta.ToString("N1")
                ElseIf SoftwareUnits = Units.USCustomary Then
                    Me.txtStandoff.Text = standoff.ToString("N1")
                    Me.txtTNTMass.Text = W.ToString("N1")
                    Me.txtTheta.Text = theta.ToString("N1")
                End If

                Call CalculateBlastParameters()
            End If


        End If

    End Sub

End Class
