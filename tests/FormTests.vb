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

    ''' <summary>
    ''' Runs action and, from a timer, hands the modal dialog it opens to answer, again on each tick
    ''' until the dialog closes, since an answer can fail to take (once, a Load Files dialog stayed
    ''' open with an empty file name).
    ''' </summary>
    Protected Shared Sub AnswerDialog(ByVal action As Action, ByVal answer As Action(Of Form))
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(open) open.Modal)
                    If dialog IsNot Nothing Then answer(dialog)
                End Sub
            timer.Start()
            action()
        End Using
    End Sub

    ''' <summary>Runs action, answers the message box it opens with result, and returns the box's text.</summary>
    Protected Shared Function AnswerMessageBox(ByVal result As DialogResult, ByVal action As Action) As String
        Dim text As String = Nothing
        AnswerDialog(action,
            Sub(box)
                text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                box.DialogResult = result
            End Sub)
        Return text
    End Function

    ''' <summary>Reads a private field of the form, such as the readings the sweep stored.</summary>
    Protected Function Field(Of T)(ByVal name As String) As T
        Return GetType(MaskCreator).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        form.Timer2.Stop()
        Form2.Close()
        form.Close()
    End Sub
End Class
