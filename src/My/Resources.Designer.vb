Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's resources (My\Resources.resx): text files copied to the user folder and the diagrams.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("CYCLE_D_HX.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property CompCoeff() As String
            Get
                Return ResourceManager.GetString("CompCoeff", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CompressorsDataBase() As String
            Get
                Return ResourceManager.GetString("CompressorsDataBase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DPD() As String
            Get
                Return ResourceManager.GetString("DPD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property DUA() As String
            Get
                Return ResourceManager.GetString("DUA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Last() As String
            Get
                Return ResourceManager.GetString("Last", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property StartupPreferences() As String
            Get
                Return ResourceManager.GetString("StartupPreferences", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property SingleStageIHXOutput() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SingleStageIHXOutput", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Single_Stage() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Single_Stage", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Single_Stage_with_IHX() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Single_Stage_with_IHX", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Three_Stage_Economizer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Three_Stage_Economizer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property TwoStageCompresorWithIntercoolingOutput() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("TwoStageCompresorWithIntercoolingOutput", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Two_Stage_Compression_with_Intercooling() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Two_Stage_Compression_with_Intercooling", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Two_Stage_Economizer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Two_Stage_Economizer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace
