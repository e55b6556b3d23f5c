Namespace My.Resources

    ''' <summary>
    ''' The pictures of Resources.resx, by name.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("TempRecoder.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property connect_gray() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect_gray"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property connect_green() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("connect_green"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property down() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("down"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Edit1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Edit1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Email() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Email"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Note() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Note"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Save() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Save"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property up() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("up"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
