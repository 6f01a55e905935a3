Namespace My.Resources

    ''' <summary>
    ''' Reads the images in Resources.resx, embedded as Py_Boy.Resources.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Py_Boy.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The busy spinner shown in PictureBox2 while a script runs.
        ''' </summary>
        Friend ReadOnly Property animated_gif_waiting_circle_5() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("animated_gif_waiting_circle_5"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property snake_animal_clipart_md_3214864176() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("snake_animal_clipart_md_3214864176"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
