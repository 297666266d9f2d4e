Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.大座標位置.Form1
        End Sub

    End Class

End Namespace
