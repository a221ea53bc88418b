'Risorse del progetto: le immagini originali non ci sono, ogni immagine è un segnaposto vuoto 32x32
Namespace My.Resources
    Friend Module Resources
        Private Function blankImage() As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(32, 32)
        End Function

        Friend ReadOnly Property HP_Recycle_Full_Dock_32x32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property reload_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Report_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property
    End Module
End Namespace
