Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>
    ''' The project's resources; OK32 is a blank 32×32 placeholder for the missing art.
    ''' </summary>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property OK32() As Global.System.Drawing.Bitmap
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("WindowsAppAlgoritmoTipoHanoiDerby.Resources", GetType(Resources).Assembly)
                End If
                Return CType(resourceMan.GetObject("OK32"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
