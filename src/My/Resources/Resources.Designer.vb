Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("CALDANO.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property Acrobat_1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Acrobat_1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALDAREN_Logo_AWP_Tagline_RGB_Solid_crop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALDAREN_Logo_AWP_Tagline_RGB_Solid_crop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALDAREN_Logo_AWP_Tagline_RGB_Solid_crop2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALDAREN_Logo_AWP_Tagline_RGB_Solid_crop2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALDAREN_Logo_RGB_Solid_crop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALDAREN_Logo_RGB_Solid_crop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALDAREN_Logo_RGB_Solid_crop2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("RALDAREN_Logo_RGB_Solid_crop2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RALDAREN1() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("RALDAREN1", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property arrow_large_left() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_large_left", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_large_right() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("arrow_large_right", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AutoCAL() As String
            Get
                Return ResourceManager.GetString("AutoCAL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property B() As String
            Get
                Return ResourceManager.GetString("B", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property B_Lock() As String
            Get
                Return ResourceManager.GetString("B_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property BWgoal() As String
            Get
                Return ResourceManager.GetString("BWgoal", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property C2NF() As String
            Get
                Return ResourceManager.GetString("C2NF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property C3NF() As String
            Get
                Return ResourceManager.GetString("C3NF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property calculator() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("calculator", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property camera() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("camera", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CiNF() As String
            Get
                Return ResourceManager.GetString("CiNF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property compute() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("compute", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CP() As String
            Get
                Return ResourceManager.GetString("CP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CpNF() As String
            Get
                Return ResourceManager.GetString("CpNF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property design() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("design", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property disk() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("disk", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("down", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property EnAlerts() As String
            Get
                Return ResourceManager.GetString("EnAlerts", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filters_background3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filters_background3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property filters_background4() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filters_background4", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property FilterType() As String
            Get
                Return ResourceManager.GetString("FilterType", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FILTR() As String
            Get
                Return ResourceManager.GetString("FILTR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FILTR_Lock() As String
            Get
                Return ResourceManager.GetString("FILTR_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FILTV() As String
            Get
                Return ResourceManager.GetString("FILTV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FILTV_Lock() As String
            Get
                Return ResourceManager.GetString("FILTV_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FlvdsMax() As String
            Get
                Return ResourceManager.GetString("FlvdsMax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property folder() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("folder", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Fout0() As String
            Get
                Return ResourceManager.GetString("Fout0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fout1() As String
            Get
                Return ResourceManager.GetString("Fout1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fout2() As String
            Get
                Return ResourceManager.GetString("Fout2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fout3() As String
            Get
                Return ResourceManager.GetString("Fout3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fout4() As String
            Get
                Return ResourceManager.GetString("Fout4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fref() As String
            Get
                Return ResourceManager.GetString("Fref", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FrefSys() As String
            Get
                Return ResourceManager.GetString("FrefSys", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Fvco() As String
            Get
                Return ResourceManager.GetString("Fvco", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property graph_trace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("graph_trace", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property GraphLogX() As String
            Get
                Return ResourceManager.GetString("GraphLogX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphPoints() As String
            Get
                Return ResourceManager.GetString("GraphPoints", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphStart() As String
            Get
                Return ResourceManager.GetString("GraphStart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphStop() As String
            Get
                Return ResourceManager.GetString("GraphStop", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphYAuto() As String
            Get
                Return ResourceManager.GetString("GraphYAuto", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphYDivisions() As String
            Get
                Return ResourceManager.GetString("GraphYDivisions", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphYMax() As String
            Get
                Return ResourceManager.GetString("GraphYMax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property GraphYMin() As String
            Get
                Return ResourceManager.GetString("GraphYMin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property help() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property information() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("information", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property L1_Lock() As String
            Get
                Return ResourceManager.GetString("L1_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property L1UH() As String
            Get
                Return ResourceManager.GetString("L1UH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property linear() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("linear", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LinearLogo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("LinearLogo", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LKWIN() As String
            Get
                Return ResourceManager.GetString("LKWIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LKWIN_Lock() As String
            Get
                Return ResourceManager.GetString("LKWIN_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNorm1f() As String
            Get
                Return ResourceManager.GetString("LmNorm1f", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNormFvcoBase() As String
            Get
                Return ResourceManager.GetString("LmNormFvcoBase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNormIcpBase() As String
            Get
                Return ResourceManager.GetString("LmNormIcpBase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNormIcpSlope() As String
            Get
                Return ResourceManager.GetString("LmNormIcpSlope", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNormIntBase() As String
            Get
                Return ResourceManager.GetString("LmNormIntBase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmNormIntBaseRAO1() As String
            Get
                Return ResourceManager.GetString("LmNormIntBaseRAO1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmOut0Floor100MHz() As String
            Get
                Return ResourceManager.GetString("LmOut0Floor100MHz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LmOut1Floor100MHz() As String
            Get
                Return ResourceManager.GetString("LmOut1Floor100MHz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP1Filt1() As String
            Get
                Return ResourceManager.GetString("LoopFactP1Filt1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP1Filt2() As String
            Get
                Return ResourceManager.GetString("LoopFactP1Filt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP1Filt3() As String
            Get
                Return ResourceManager.GetString("LoopFactP1Filt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP1Filt4() As String
            Get
                Return ResourceManager.GetString("LoopFactP1Filt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP2Filt2() As String
            Get
                Return ResourceManager.GetString("LoopFactP2Filt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP2Filt3() As String
            Get
                Return ResourceManager.GetString("LoopFactP2Filt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP2Filt4() As String
            Get
                Return ResourceManager.GetString("LoopFactP2Filt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactP3Filt4() As String
            Get
                Return ResourceManager.GetString("LoopFactP3Filt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactZeroFilt1() As String
            Get
                Return ResourceManager.GetString("LoopFactZeroFilt1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactZeroFilt2() As String
            Get
                Return ResourceManager.GetString("LoopFactZeroFilt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactZeroFilt3() As String
            Get
                Return ResourceManager.GetString("LoopFactZeroFilt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LoopFactZeroFilt4() As String
            Get
                Return ResourceManager.GetString("LoopFactZeroFilt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OBDEREN6952_diag_wizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OBDEREN6952_diag_wizard", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OBDEREN6953_diag_wizard() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("OBDEREN6953_diag_wizard", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MaxFilt() As String
            Get
                Return ResourceManager.GetString("MaxFilt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MinOSRfilt1() As String
            Get
                Return ResourceManager.GetString("MinOSRfilt1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MinOSRfilt2() As String
            Get
                Return ResourceManager.GetString("MinOSRfilt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MinOSRfilt34() As String
            Get
                Return ResourceManager.GetString("MinOSRfilt34", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property N() As String
            Get
                Return ResourceManager.GetString("N", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property N_Lock() As String
            Get
                Return ResourceManager.GetString("N_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property O() As String
            Get
                Return ResourceManager.GetString("O", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property O_Lock() As String
            Get
                Return ResourceManager.GetString("O_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Omax() As String
            Get
                Return ResourceManager.GetString("Omax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Omin() As String
            Get
                Return ResourceManager.GetString("Omin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property OutputSel() As String
            Get
                Return ResourceManager.GetString("OutputSel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property P_Lock() As String
            Get
                Return ResourceManager.GetString("P_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property picture() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("picture", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property printer() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("printer", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property QP2Filt3() As String
            Get
                Return ResourceManager.GetString("QP2Filt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property QP2Filt4() As String
            Get
                Return ResourceManager.GetString("QP2Filt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R() As String
            Get
                Return ResourceManager.GetString("R", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R_Lock() As String
            Get
                Return ResourceManager.GetString("R_Lock", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R1FactFilt2() As String
            Get
                Return ResourceManager.GetString("R1FactFilt2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R1FactFilt3() As String
            Get
                Return ResourceManager.GetString("R1FactFilt3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R1FactFilt4() As String
            Get
                Return ResourceManager.GetString("R1FactFilt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R1Ohms() As String
            Get
                Return ResourceManager.GetString("R1Ohms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R2FactFilt4() As String
            Get
                Return ResourceManager.GetString("R2FactFilt4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R2minOhms() As String
            Get
                Return ResourceManager.GetString("R2minOhms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property R2Ohms() As String
            Get
                Return ResourceManager.GetString("R2Ohms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property read_chip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("read_chip", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RecBW() As String
            Get
                Return ResourceManager.GetString("RecBW", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Ref1F() As String
            Get
                Return ResourceManager.GetString("Ref1F", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RefFOff() As String
            Get
                Return ResourceManager.GetString("RefFOff", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RefLM() As String
            Get
                Return ResourceManager.GetString("RefLM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RefLMFloor() As String
            Get
                Return ResourceManager.GetString("RefLMFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property RzOhms() As String
            Get
                Return ResourceManager.GetString("RzOhms", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property shape_ungroup() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("shape_ungroup", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property status_chip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("status_chip", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("up", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Vco1F() As String
            Get
                Return ResourceManager.GetString("Vco1F", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoF0() As String
            Get
                Return ResourceManager.GetString("VcoF0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoFmaxMHz() As String
            Get
                Return ResourceManager.GetString("VcoFmaxMHz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoFminMHz() As String
            Get
                Return ResourceManager.GetString("VcoFminMHz", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoFoff() As String
            Get
                Return ResourceManager.GetString("VcoFoff", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoKmax() As String
            Get
                Return ResourceManager.GetString("VcoKmax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoKmin() As String
            Get
                Return ResourceManager.GetString("VcoKmin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoLM() As String
            Get
                Return ResourceManager.GetString("VcoLM", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property VcoLMFloor() As String
            Get
                Return ResourceManager.GetString("VcoLMFloor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property wand() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wand", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property web() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("web", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property write_chip() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("write_chip", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property wrtregs() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("wrtregs", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
