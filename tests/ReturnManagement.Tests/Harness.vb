Imports System.Reflection
Imports ReturnManagement

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Signs the seed user in once, as the start does, and answers the message boxes a screen
''' raises: each box's text is kept in Seen, and it is answered with the next of Answers (OK when
''' none is left).
''' </summary>
Public Class Harness
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Answers As New Queue(Of MsgBoxResult)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ParamArray vAnswers() As MsgBoxResult)
        For Each a In vAnswers : Answers.Enqueue(a) : Next
        tmr.Start()
        If Connection.CURRENT_USER_ID = 0 Then Assert.Equal("", StartUp.SignIn("admin", "admin"))
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Seen.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, CType(Answers.Dequeue, DialogResult), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>Runs a screen's private handler or method by name, as its button would.</summary>
    Public Shared Function Invoke(target As Object, name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Public Shared Function Scalar(sql As String) As Object
        Return Connection.comman_cls_obj.Execute_Scalar(sql)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
