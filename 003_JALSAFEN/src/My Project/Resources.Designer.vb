Option Strict On
Option Explicit On

Namespace My.Resources

    'The program's images (blank placeholders), from Resources.resx.
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Back() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Back", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Right() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Right", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Book() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Book", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Calender32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Calender32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Document32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Document32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Download32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Download32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit_Yes32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit_Yes32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Favorite32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Favorite32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Folder32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Folder32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Forward() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Forward", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Internet_Explorer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Internet_Explorer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MY_TEMP_XP1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MY_TEMP_XP1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property MySpace32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("MySpace32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Recycle_Bin_Full32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Recycle_Bin_Full32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Rewind() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Rewind", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Search1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Search1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_020() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_020", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_023() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_023", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_046() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_046", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_105() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_105", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_1271() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_1271", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Shell32_206() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Shell32_206", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Strawberry2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Strawberry2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Upload32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Upload32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property User_add() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("User_add", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Users_Group32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Users_Group32", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b2() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("b2", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property b3() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("b3", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property banner_update() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("banner_update", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property jsq321() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("jsq321", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo223_75() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo223_75", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo322() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("logo322", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property 未标题_1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("未标题_1", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
