Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window as the program makes it: the default instance of MaskCreator, shown, with
''' Form2 reached through the same default instances that MaskCreator's code uses.
''' </summary>
Public MustInherit Class FormTests
    Implements IDisposable

    Protected ReadOnly form As MaskCreator = Global.MaskCreatorSoftware.My.MyProject.Forms.MaskCreator

    Protected Sub New()
        form.Show()
    End Sub

    Protected ReadOnly Property Form2 As Form2
        Get
            Return Global.MaskCreatorSoftware.My.MyProject.Forms.Form2
        End Get
    End Property

    ''' <summary>Runs action, answers the message box it opens with answer, and returns the box's text.</summary>
    Protected Shared Function AnswerMessageBox(answer As DialogResult, action As Action) As String
        Dim text As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box.GetType().Name = "MessageBoxForm" Then
                            timer.Stop()
                            text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                            box.DialogResult = answer
                            Exit For
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return text
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        form.Timer2.Stop()
        Form2.Close()
        form.Close()
    End Sub
End Class
