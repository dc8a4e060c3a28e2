Imports System.Reflection

' Answers the message boxes that the program shows while a test runs (Mono's MessageBoxForm):
' keeps their texts and closes each with the given answer.
Friend Class Boxes
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answer As DialogResult
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.answer = answer
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = answer
            End If
        Next
    End Sub

    Public ReadOnly Property All As String
        Get
            Return String.Join("|", Texts)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
