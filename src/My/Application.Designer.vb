Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsAppAlgoritmoTipoHanoiDerby.Form1
        End Sub
    End Class
End Namespace
