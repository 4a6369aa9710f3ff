' Holds one blast calculation's threat, incident, reflected and negative-phase results for display
' in a PropertyGrid. Each value is kept twice over: a raw Double property hidden by
' Browsable(False), and a read-only string wrapper carrying the Category, DisplayName and
' Description the grid shows. Raw values stay in pounds, feet and psi. Each wrapper reads Units on
' every get and divides by KGtoLBS, METERStoFT or KPAtoPSI only when it is Metric, so switching
' Units changes the text without touching stored data. Most wrappers show "N/A" for the value -1,
' and the two time-history lists get converted copies through their _Plot properties.
Imports System.ComponentModel
Public Class clsBlastParameters
    ''' <summary>
    ''' Backing field for the unit system; every wrapper and plot property branches on it at read
    ''' time rather than converting when a value is set.
    ''' </summary>
    Private _Units As frmMain.Units
    ''' <summary>
    ''' Hidden from the grid so only the formatted results appear; callers change units through this
    ''' property or the constructor.
    ''' </summary>
    <Browsable(False)>
    Public Property Units As frmMain.Units
        Get
            Return _Units
        End Get
        Set(value As frmMain.Units)
            _Units = value
        End Set
    End Property

    ''' <summary>
    ''' Only the unit system is set here; every numeric field starts at 0, not at the -1 that
    ''' wrappers render as "N/A", so a value never assigned shows as 0.00 or 0.0.
    ''' </summary>
    Public Sub New(ByVal softwareunits As frmMain.Units)
        Units = softwareunits
    End Sub

#Region "Threat Parameters"

    ''' <summary>
    ''' Charge weight in pounds: W_Wrapper divides it by KGtoLBS to show kilograms.
    ''' </summary>
    Private _W As Double
    <Browsable(False)>
    Public Property W As Double
        Get
            Return _W
        End Get
        Set(value As Double)
            _W = value
        End Set
    End Property

    ''' <summary>
    ''' The numeric prefixes on the categories make the grid's alphabetical category sorting follow
    ''' the 1.0 to 4.0 order.
    ''' </summary>
    <Category("1.0 Threat"), _
     Description("Equivalent TNT charge weight (lbs or kg)"), _
     DisplayName("TNT charge weight, W"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property W_Wrapper As String
        Get
            ' Format "n1" gives one decimal with group separators in the current culture, e.g. W =
            ' 1234.56 gives "1,234.6" under en-US; there is no -1 check here, so in imperial units
            ' -1 shows as "-1.0".
            If Units = frmMain.Units.Metric Then
                Return (W / KGtoLBS).ToString("n1")
            Else
                Return W.ToString("n1")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Stand-off held in feet; R_Wrapper divides by METERStoFT for metres.
    ''' </summary>
    Private _R As Double
    <Browsable(False)>
    Public Property R As Double
        Get
            Return _R
        End Get
        Set(value As Double)
            _R = value
        End Set
    End Property

    <Category("1.0 Threat"), _
     Description("Stand-off distance to threat (ft or m)"), _
     DisplayName("Stand-off, R"), _
     [ReadOnly](True), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property R_Wrapper As String
        Get
            If Units = frmMain.Units.Metric Then
                Return (R / METERStoFT).ToString("n1")
            Else
                Return R.ToString("n1")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Scaled distance kept in the imperial ft/lb⅓ form named in its description.
    ''' </summary>
    Private _Z As Double
    <Browsable(False)>
    Public Property Z As Double
        Get
            Return _Z
        End Get
        Set(value As Double)
            _Z = value
        End Set
    End Property

    <Category("1.0 Threat"), _
     Description("Scaled distance of the threat (ft/lb⅓ or m/kg⅓)"), _
     DisplayName("Scaled distance, Z"), _
     [ReadOnly](True), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Z_Wrapper As String
        Get
            ' The metric text is not a plain length conversion: Z is divided by METERStoFT and
            ' then multiplied by the fixed factor on the next line, and both steps apply together.
            If Units = frmMain.Units.Metric Then
                Return (Z / METERStoFT * 1.3015012243168393).ToString("n1")
            Else
                Return Z.ToString("n1")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Angle in degrees, which needs no unit conversion, so Theta_Wrapper ignores Units.
    ''' </summary>
    Private _Theta As Double
    <Browsable(False)>
    Public Property Theta As Double
        Get
            Return _Theta
        End Get
        Set(value As Double)
            _Theta = value
        End Set
    End Property

    <Category("1.0 Threat"), _
     Description("Angle of incidence to the threat (degrees)"), _
     DisplayName("Angle, θ"), _
     [ReadOnly](True), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Theta_Wrapper As String
        Get
            Return Theta.ToString("n1")
        End Get
    End Property

#End Region

#Region "Incident Properties"

    ''' <summary>
    ''' Incident pressure in psi; -1 marks it as unavailable.
    ''' </summary>
    Private _Pso As Double
    <Browsable(False)>
    Public Property Pso As Double
        Get
            Return _Pso
        End Get
        Set(value As Double)
            _Pso = value
        End Set
    End Property

    <Category("2.0 Incident Properties"), _
     Description("Incident pressure (psi or kPa)"), _
     DisplayName("Incident pressure, Pso"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Pso_Wrapper As String
        Get
            ' The sentinel check comes before conversion so the metric branch never turns -1 into
            ' a real-looking negative pressure.
            If Pso = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                ' Two decimals, e.g. Pso = 1234.567 shows "1,234.57" under en-US in imperial
                ' units.
                Return (Pso / KPAtoPSI).ToString("n2")
            Else
                Return Pso.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Incident impulse in psi-ms.
    ''' </summary>
    Private _Iso As Double
    <Browsable(False)>
    Public Property Iso As Double
        Get
            Return _Iso
        End Get
        Set(value As Double)
            _Iso = value
        End Set
    End Property

    <Category("2.0 Incident Properties"), _
     Description("Incident impulse (psi-ms or kPa-ms)"), _
     DisplayName("Incident impulse, Iso"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Iso_Wrapper As String
        Get
            If Iso = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                ' Impulse uses the same KPAtoPSI divisor as pressure because only the pressure
                ' part of psi-ms changes; the milliseconds carry over.
                Return (Iso / KPAtoPSI).ToString("n2")
            Else
                Return Iso.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Positive phase duration in milliseconds in both unit systems.
    ''' </summary>
    Private _t_o As Double
    <Browsable(False)>
    Public Property t_o As Double
        Get
            Return _t_o
        End Get
        Set(value As Double)
            _t_o = value
        End Set
    End Property

    <Category("2.0 Incident Properties"), _
    Description("Positive phase duration (ms)"), _
    DisplayName("Positive phase duration, to"), _
    [ReadOnly](False), _
    DesignOnly(False), _
    Bindable(False), _
    DefaultValue(""), _
    Browsable(True)> _
    Public ReadOnly Property t_o_Wrapper As String
        Get
            ' Reads the field directly, which is equivalent to the t_o property; there is no Units
            ' branch because milliseconds are shared by both systems.
            If _t_o = -1 Then
                Return "N/A"
            End If
            Return _t_o.ToString("n1")
        End Get
    End Property

    Private _t_a As Double
    <Browsable(False)>
    Public Property t_a As Double
        Get
            Return _t_a
        End Get
        Set(value As Double)
            _t_a = value
        End Set
    End Property

    <Category("2.0 Incident Properties"), _
    Description("Arrival time (ms)"), _
    DisplayName("Arrival time, ta"), _
    [ReadOnly](False), _
    DesignOnly(False), _
    Bindable(False), _
    DefaultValue(""), _
    Browsable(True)> _
    Public ReadOnly Property t_a_Wrapper As String
        Get
            ' Arrival time follows the same pattern as t_o: -1 gives "N/A", anything else one
            ' decimal with no conversion.
            If _t_a = -1 Then
                Return "N/A"
            End If
            Return _t_a.ToString("n1")
        End Get
    End Property

    ''' <summary>
    ''' Dimensionless waveform factor, so its wrapper formats without conversion.
    ''' </summary>
    Private _beta_so As Double
    <Browsable(False)>
    Public Property beta_so As Double
        Get
            Return _beta_so
        End Get
        Set(value As Double)
            _beta_so = value
        End Set
    End Property

    <Category("2.0 Incident Properties"), _
     Description("Beta factor for determination of the incident " & ChrW(112) & "ressure time-history."), _
     DisplayName("Incident waveform parameter, βso"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property beta_so_wrapper As String
        Get
            If beta_so = -1 Then
                Return "N/A"
            End If
            Return _beta_so.ToString("n1")
        End Get
    End Property

    ''' <summary>
    ''' Incident pressure time-history: each entry is an array whose element 0 is time and element 1
    ''' is pressure in psi. The list starts empty, and the setter stores the caller's list reference
    ''' rather than a copy.
    ''' </summary>
    Private _PsoT As New List(Of Double())
    <Browsable(False)>
    Public Property PsoT As List(Of Double())
        Get
            Return _PsoT
        End Get
        Set(value As List(Of Double()))
            _PsoT = value
        End Set
    End Property

    ''' <summary>
    ''' Builds a fresh list for charting; the source list and its arrays are left unchanged, and
    ''' each read repeats the work.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property PsoT_Plot As List(Of Double())
        Get
            Dim data As New List(Of Double())
            Dim temp(1) As Double
            ' A single point cannot form a curve, so 0 or 1 entries give an empty list; every
            ' entry must have at least two elements or the indexing throws.
            If PsoT.Count > 1 Then
                For i = 0 To PsoT.Count - 1
                    ' A new array per point is required; reusing one array would make every list
                    ' entry refer to the same pair, leaving all points equal to the last.
                    temp = New Double(1) {}
                    temp(0) = PsoT(i)(0)
                    If Units = frmMain.Units.Metric Then
                        ' Only the pressure column is converted; time stays in milliseconds.
                        temp(1) = PsoT(i)(1) / KPAtoPSI
                    Else
                        temp(1) = PsoT(i)(1)
                    End If
                    data.Add(temp)
                Next
                Return data
            Else
                Return data
            End If
        End Get
    End Property
#End Region

#Region "Reflected Properties"

    ''' <summary>
    ''' Reflected pressure in psi, with -1 meaning unavailable.
    ''' </summary>
    Private _Pr As Double
    <Browsable(False)>
    Public Property Pr As Double
        Get
            Return _Pr
        End Get
        Set(value As Double)
            _Pr = value
        End Set
    End Property

    <Category("3.0 Reflected Properties"), _
     Description("Reflected pressure (psi or kPa)"), _
     DisplayName("Reflected pressure, Pr"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Pr_Wrapper As String
        Get
            If Pr = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                Return (Pr / KPAtoPSI).ToString("n2")
            Else
                Return Pr.ToString("n2")
            End If
        End Get
    End Property

    Private _Ir As Double
    <Browsable(False)>
    Public Property Ir As Double
        Get
            Return _Ir
        End Get
        Set(value As Double)
            _Ir = value
        End Set
    End Property

    <Category("3.0 Reflected Properties"), _
    Description("Reflected impulse (psi-ms or kPa-ms)"), _
    DisplayName("Reflected impulse, Ir"), _
    [ReadOnly](False), _
    DesignOnly(False), _
    Bindable(False), _
    DefaultValue(""), _
    Browsable(True)> _
    Public ReadOnly Property Ir_Wrapper As String
        Get
            If Ir = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                Return (Ir / KPAtoPSI).ToString("n2")
            Else
                Return Ir.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reflected pressure coefficient, a ratio, so it is shown without conversion; "n1" rounds it
    ''' to one decimal, e.g. 2.46 shows as "2.5".
    ''' </summary>
    Private _Cr_alpha As Double
    <Browsable(False)>
    Public Property Cr_alpha As Double
        Get
            Return _Cr_alpha
        End Get
        Set(value As Double)
            _Cr_alpha = value
        End Set
    End Property

    <Category("3.0 Reflected Properties"), _
     Description("Reflected pressure coefficient for given angle of incidence"), _
     DisplayName("Reflected pressure coefficient, Crα"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property Cr_alpha_wrapper As String
        Get
            If Cr_alpha = -1 Then
                Return "N/A"
            End If
            Return _Cr_alpha.ToString("n1")
        End Get
    End Property

    ''' <summary>
    ''' Reflected waveform factor, dimensionless like beta_so, with -1 meaning unavailable.
    ''' </summary>
    Private _beta_r As Double
    <Browsable(False)>
    Public Property beta_r As Double
        Get
            Return _beta_r
        End Get
        Set(value As Double)
            _beta_r = value
        End Set
    End Property

    <Category("3.0 Reflected Properties"), _
     Description("Beta factor for determination of the reflected " & ChrW(112) & "ressure time-history."), _
     DisplayName("Reflected waveform parameter, βr"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property beta_r_wrapper As String
        Get
            If beta_r = -1 Then
                Return "N/A"
            End If
            Return _beta_r.ToString("n1")
        End Get
    End Property

    ''' <summary>
    ''' Reflected pressure time-history in the same [time, psi] layout as PsoT.
    ''' </summary>
    Private _PrT As New List(Of Double())
    <Browsable(False)>
    Public Property PrT As List(Of Double())
        Get
            Return _PrT
        End Get
        Set(value As List(Of Double()))
            _PrT = value
        End Set
    End Property

    ''' <summary>
    ''' Mirror of PsoT_Plot for the reflected curve: same empty result for fewer than two points and
    ''' same pressure-only conversion.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property PrT_Plot As List(Of Double())
        Get
            Dim data As New List(Of Double())
            Dim temp(1) As Double
            If PrT.Count > 1 Then
                For i = 0 To PrT.Count - 1
                    temp = New Double(1) {}
                    temp(0) = PrT(i)(0)
                    If Units = frmMain.Units.Metric Then
                        temp(1) = PrT(i)(1) / KPAtoPSI
                    Else
                        temp(1) = PrT(i)(1)
                    End If
                    data.Add(temp)
                Next
                Return data
            Else
                Return data
            End If
        End Get
    End Property

#End Region

#Region "Negative Properties"

    ''' <summary>
    ''' Negative phase duration in milliseconds; unlike the other durations its wrapper shows two
    ''' decimals.
    ''' </summary>
    Private _toNeg As Double
    <Browsable(False)>
    Public Property toNeg As Double
        Get
            Return _toNeg
        End Get
        Set(value As Double)
            _toNeg = value
        End Set
    End Property

    <Category("4.0 Negative Properties"), _
     Description("Duration of the negative " & ChrW(112) & "ressure phase (ms)"), _
     DisplayName("Negative phase duration, to-"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property toNeg_Wrapper As String
        Get
            If toNeg = -1 Then
                Return "N/A"
            End If
            Return toNeg.ToString("n2")
        End Get
    End Property

    ''' <summary>
    ''' Negative incident pressure in psi; a stored value of exactly -1 always renders as "N/A".
    ''' </summary>
    Private _PsNeg As Double
    <Browsable(False)>
    Public Property PsNeg As Double
        Get
            Return _PsNeg
        End Get
        Set(value As Double)
            _PsNeg = value
        End Set
    End Property

    <Category("4.0 Negative Properties"),
     Description("Negative incident pressure (psi to kPa)"),
     DisplayName("Negative incident pressure, Ps-"),
     [ReadOnly](False),
     DesignOnly(False),
     Bindable(False),
     DefaultValue(""),
     Browsable(True)>
    Public ReadOnly Property PsNeg_Wrapper As String
        Get
            If PsNeg = -1 Then
                Return "N/A"
            End If
            ' Metric divides by KPAtoPSI as for the positive-phase pressures, and the sign is
            ' kept, e.g. imperial -2.5 shows "-2.50".
            If Units = frmMain.Units.Metric Then
                Return (PsNeg / KPAtoPSI).ToString("n2")
            Else
                Return PsNeg.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Negative reflected pressure in psi, with the same -1 sentinel and conversion as PsNeg.
    ''' </summary>
    Private _PrNeg As Double
    <Browsable(False)>
    Public Property PrNeg As Double
        Get
            Return _PrNeg
        End Get
        Set(value As Double)
            _PrNeg = value
        End Set
    End Property

    <Category("4.0 Negative Properties"), _
     Description("Negative reflected pressure (psi to kPa)"), _
     DisplayName("Negative reflected pressure, Pr-"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property PrNeg_Wrapper As String
        Get
            If PrNeg = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                Return (PrNeg / KPAtoPSI).ToString("n2")
            Else
                Return PrNeg.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Negative incident impulse in psi-ms, converted with the pressure divisor like Iso.
    ''' </summary>
    Private _IsNeg As Double
    <Browsable(False)>
    Public Property IsNeg As Double
        Get
            Return _IsNeg
        End Get
        Set(value As Double)
            _IsNeg = value
        End Set
    End Property

    <Category("4.0 Negative Properties"), _
     Description("Negative incident impulse (psi-ms to kPa-ms)"), _
     DisplayName("Negative incident impulse, Is-"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property IsNeg_Wrapper As String
        Get
            If IsNeg = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                Return (IsNeg / KPAtoPSI).ToString("n2")
            Else
                Return IsNeg.ToString("n2")
            End If
        End Get
    End Property

    ''' <summary>
    ''' Negative reflected impulse in psi-ms, handled the same way as IsNeg.
    ''' </summary>
    Private _IrNeg As Double
    <Browsable(False)>
    Public Property IrNeg As Double
        Get
            Return _IrNeg
        End Get
        Set(value As Double)
            _IrNeg = value
        End Set
    End Property

    <Category("4.0 Negative Properties"), _
     Description("Negative reflected impulse (psi-ms to kPa-ms)"), _
     DisplayName("Negative reflected impulse, Ir-"), _
     [ReadOnly](False), _
     DesignOnly(False), _
     Bindable(False), _
     DefaultValue(""), _
     Browsable(True)> _
    Public ReadOnly Property IrNeg_Wrapper As String
        Get
            If IrNeg = -1 Then
                Return "N/A"
            End If
            If Units = frmMain.Units.Metric Then
                Return (IrNeg / KPAtoPSI).ToString("n2")
            Else
                Return IrNeg.ToString("n2")
            End If
        End Get
    End Property

#End Region

End Class
