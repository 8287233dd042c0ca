' 005's dlg_pinChange, compiled here, takes its button image from FentaNo's My.Resources; this
' hands it the same image from this program's resources.
Namespace Global.FentaNo.My.Resources
    Friend Module Resources
        Friend ReadOnly Property it5_arrow_rt() As System.Drawing.Bitmap
            Get
                Return Global.BRIVALIX.My.Resources.Resources.it5_arrow_rt
            End Get
        End Property
    End Module
End Namespace
