Namespace My

    'The application framework's start: MaskCreator is the main form, and the program ends when it closes.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MaskCreatorSoftware.MaskCreator
        End Sub
    End Class

End Namespace
