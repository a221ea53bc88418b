'Risorse del progetto: le immagini e le icone originali non ci sono, ognuna e' un segnaposto vuoto 32x32
Namespace My.Resources
    Friend Module Resources
        Private Function blankImage() As Global.System.Drawing.Bitmap
            Return New Global.System.Drawing.Bitmap(32, 32)
        End Function

        Private Function blankIcon() As Global.System.Drawing.Icon
            Return Global.System.Drawing.Icon.FromHandle(blankImage().GetHicon())
        End Function

        Friend ReadOnly Property _1day_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Add_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Adds_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property anonimous() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Barcode_reader_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Blog_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Cards_Binds_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property check_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property close_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Copy_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property credit_cards_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Database_Inactive_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Database_upload_32x32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Download_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property EditData() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property HP_Recycle_Empty_Dock_32x32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property NewData() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Next_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Previous_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Print_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Remove_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property RemoveData() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Report_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property SaveData() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property SaveDone_64() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Search2_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Sql_runner_48() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Stop_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Upload_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property Wait_64() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property wizard_32() As Global.System.Drawing.Bitmap
            Get
                Return blankImage()
            End Get
        End Property

        Friend ReadOnly Property _1day() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property configure() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property credit_cards() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property currency_black_euro() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property firmware() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property Folder_actions_setup() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property info() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property Report() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property Sd() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property Wait() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property

        Friend ReadOnly Property wizard() As Global.System.Drawing.Icon
            Get
                Return blankIcon()
            End Get
        End Property
    End Module
End Namespace
