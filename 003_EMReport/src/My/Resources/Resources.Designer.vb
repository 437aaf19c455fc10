Option Strict On
Option Explicit On


Namespace My.Resources
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '<summary>
        '  ฑ๋ฆฦ ผ๖ ตฮฐํ ภึดย ภฬ ฟภบ๓ฦฎภว RESMGR ภฮฝบลดฝบธฆ นหน๘ฝรลต๋๐.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("EMReport.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '<summary>
        '  ภฬ ฟภบ๓ฦฎธฆ ป็ฟ๋วฯฟฉ ธ๐ต็ ธฎผาฝบ ลูฝบฦฎ ทฮฤษภฯ GetResourceString มถศธธฆ นลฐณ บฏผ๖ภว
        '  ฟภน๖ถ๓ภฬตๅ ผำผบ.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property ao_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ao_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property ao_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ao_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property aoON_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aoON_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property aoON_3() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("aoON_3", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_File_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_File_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_File_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_File_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_Repo_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_Repo_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_Repo_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_Repo_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_Syu_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_Syu_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property BL_Syu_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("BL_Syu_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property btn_exe() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_exe", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property btn_Exec() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Exec", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property btn_Exec1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Exec1", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property btn_Exit() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Exit", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property btn_stop() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_stop", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property EMRDOWN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EMRDOWN", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property EMRDOWN_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EMRDOWN_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property EMRTOP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EMRTOP", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property EMRTOP_blue() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("EMRTOP_blue", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_File_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_File_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_File_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_File_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_Repo_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_Repo_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_Repo_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_Repo_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_Syu_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_Syu_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property Gr_Syu_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("Gr_Syu_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property kiiro_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kiiro_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property kiiro_off_2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kiiro_off_2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property kiiro_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("kiiro_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property midori_off() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("midori_off", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property midori_on() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("midori_on", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
        
        '<summary>
        '  System.Drawing.Bitmap ลธภิภว ทนภฬผ๙ ว๖ม๗มึฝภดฯดู.
        '</summary>
        Friend ReadOnly Property orange_off2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("orange_off2", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
