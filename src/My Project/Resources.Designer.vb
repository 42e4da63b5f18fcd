Option Strict On
Option Explicit On

Namespace My.Resources

    'Accesses the images of My Project\Resources.resx, one read-only property each.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("els.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Alluminio1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Alluminio1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Cancel() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Cancel"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CfgPrinter32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CfgPrinter32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ChkPrint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ChkPrint"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Circoscritta() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Circoscritta"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty20() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty20"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty25() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty25"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty40() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty40"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty50() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty50"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Empty63() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Empty63"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Inscritta() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Inscritta"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Load32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Load32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LoadImg() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("LoadImg"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniCarica() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniCarica"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniCfgPrinter() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniCfgPrinter"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniCfgProgramma() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniCfgProgramma"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniContatti() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniContatti"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniEdit() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniEdit"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniEraser() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniEraser"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniHelp() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniHelp"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniImporta() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniImporta"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniInfo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniInfo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniLoad() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniLoad"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniNuovo() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniNuovo"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MiniPaint() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MiniPaint"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Minipaste() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Minipaste"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Nuovo32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Nuovo32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property OmbraTesto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("OmbraTesto"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orienta1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orienta1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orienta2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orienta2"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orienta3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orienta3"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orienta4() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orienta4"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Orienta5() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Orienta5"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RaggioTesto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RaggioTesto"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RibbonG() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RibbonG"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RuotaTesto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RuotaTesto"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SfondoGrande() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SfondoGrande"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SpaziaturaTesto() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SpaziaturaTesto"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property els_foglio() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("els_foglio"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property esci() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("esci"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
