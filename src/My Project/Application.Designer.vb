Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SiteChange2Email.My.MyProject.Forms.webs
        End Sub

    End Class

End Namespace
