Namespace My.Resources

    ' The images of the form: blank placeholders of the buttons' and label's size.
    Friend Module Resources

        ''' <summary>
        ''' Each read creates a new blank 48 by 48 bitmap, so two reads return two separate objects.
        ''' </summary>
        Friend ReadOnly Property icono_excel() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(48, 48)
            End Get
        End Property

        ''' <summary>
        ''' Same as icono_excel: a fresh 48 by 48 bitmap on every read.
        ''' </summary>
        Friend ReadOnly Property icono_generar() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(48, 48)
            End Get
        End Property

        ''' <summary>
        ''' Follows the same pattern at 32 by 32 pixels, with a new Bitmap on every Get.
        ''' </summary>
        Friend ReadOnly Property maker() As Global.System.Drawing.Bitmap
            Get
                Return New Global.System.Drawing.Bitmap(32, 32)
            End Get
        End Property

    End Module

End Namespace
