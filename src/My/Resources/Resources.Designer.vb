Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("OverPressure.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_NEG 
        '''</summary>
        Friend ReadOnly Property IrNeg() As String
            Get
                Return ResourceManager.GetString("IrNeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_0 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_0() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_0_7 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_0_7() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_0_7", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_1_0 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_1_0() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_1_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_1_5 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_1_5() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_1_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_10 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_10() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_100 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_100() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_100", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_1000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_1000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_1000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_1500 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_1500() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_1500", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_2 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_2() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_20 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_20() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_20", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_200 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_200() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_200", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_2000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_2000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_2000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_3 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_3() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_3", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_3000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_3000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_3000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_400 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_400() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_400", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_4000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_4000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_4000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_5 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_5() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_50 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_50() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_50", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_5000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_5000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_5000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_6000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_6000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_6000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_700 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_700() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_700", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #IRvsAOI_7000 
        '''</summary>
        Friend ReadOnly Property IrVsAOI_7000() As String
            Get
                Return ResourceManager.GetString("IrVsAOI_7000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #ISvsAOI_NEG 
        '''</summary>
        Friend ReadOnly Property IsNeg() As String
            Get
                Return ResourceManager.GetString("IsNeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized byte array.
        '''</summary>
        Friend ReadOnly Property OverPressure_Help_File() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("OverPressure_Help_File", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Incident Pressure History: Pr vs Time  PrVsAOI_10 
        '''</summary>
        Friend ReadOnly Property Pr() As String
            Get
                Return ResourceManager.GetString("Pr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Incident Pressure History: Pr vs Time - Neg Phase  PrNeg 
        '''</summary>
        Friend ReadOnly Property PrNeg() As String
            Get
                Return ResourceManager.GetString("PrNeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_0 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_0() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_0", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #PrVsAOI_0.2 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_0_2() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_0_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_5 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_0_5() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_0_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_1 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_1() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_1", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_10 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_10() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_10", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_100 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_100() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_100", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_1000 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_1000() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_1000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time   PrVsAOI_150 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_150() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_150", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_2 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_2() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_2", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_20 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_20() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_20", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_200 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_200() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_200", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_2000 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_2000() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_2000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_30 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_30() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_30", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_300 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_300() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_300", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_3000 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_3000() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_3000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_400 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_400() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_400", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_5 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_5() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_5", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_50 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_50() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_50", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_500 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_500() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_500", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_5000 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_5000() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_5000", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Reflected Pressure History: Pr vs Time  PrVsAOI_70 
        '''</summary>
        Friend ReadOnly Property PrVsAOI_70() As String
            Get
                Return ResourceManager.GetString("PrVsAOI_70", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Side-On Pressure History: Ps vs Time - Neg Phase  PsNeg 
        '''</summary>
        Friend ReadOnly Property PsNeg() As String
            Get
                Return ResourceManager.GetString("PsNeg", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Side-On Pressure History: Pso vs Time  Pso 
        '''</summary>
        Friend ReadOnly Property Pso() As String
            Get
                Return ResourceManager.GetString("Pso", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #SCALED_IR 
        '''</summary>
        Friend ReadOnly Property ScaledIr() As String
            Get
                Return ResourceManager.GetString("ScaledIr", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #SCALED_IS 
        '''</summary>
        Friend ReadOnly Property ScaledIs() As String
            Get
                Return ResourceManager.GetString("ScaledIs", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #SCALED_TA 
        '''</summary>
        Friend ReadOnly Property ScaledtA() As String
            Get
                Return ResourceManager.GetString("ScaledtA", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #SCALED_TO 
        '''</summary>
        Friend ReadOnly Property Scaledto() As String
            Get
                Return ResourceManager.GetString("Scaledto", resourceCulture)
            End Get
        End Property
        
        '''<summary>
        '''  Looks up a localized string similar to #Scaled_to_NEG 
        '''</summary>
        Friend ReadOnly Property ScaledtoNeg() As String
            Get
                Return ResourceManager.GetString("ScaledtoNeg", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
