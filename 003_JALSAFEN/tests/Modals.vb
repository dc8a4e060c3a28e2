Imports System.Reflection

' Answers the modal windows that the program opens while a test runs under Mono: message boxes
' (their texts are kept, each closed with Answer), the file and folder pickers and the input box
' (with FileName, FolderName and Input), and the program's own dialogs through OnForm.
Friend Class Modals
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public FileName, FolderName, Input As String
    Public OnForm As Action(Of Form)
    Private ReadOnly seen As New HashSet(Of Form)
    Private ReadOnly timer As New Timer With {.Interval = 50}
    Private Const Hidden As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub New()
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal OrElse Not seen.Add(f) Then Continue For
            Dim owner = f.GetType().GetField("owner", Hidden)?.GetValue(f)
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f)))
                f.DialogResult = Answer
            ElseIf TypeOf owner Is FileDialog Then
                CType(GetType(FileDialog).GetField("fileNameComboBox", Hidden).GetValue(owner), ComboBox).Text = FileName
                GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Hidden).Invoke(owner, {Nothing, EventArgs.Empty})
            ElseIf TypeOf owner Is FolderBrowserDialog Then
                CType(owner, FolderBrowserDialog).SelectedPath = FolderName
                Find(Of Button)(f, "OK").PerformClick()
            ElseIf f.GetType() Is GetType(Form) Then
                Find(Of TextBox)(f, Nothing).Text = Input
                Find(Of Button)(f, "OK").PerformClick()
            ElseIf OnForm IsNot Nothing Then
                OnForm(f)
            End If
        Next
    End Sub

    Private Function Find(Of T As Control)(ByVal c As Control, ByVal text As String) As T
        For Each k As Control In c.Controls
            If TypeOf k Is T AndAlso (text Is Nothing OrElse k.Text = text) Then Return k
            Dim r = Find(Of T)(k, text)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    Public ReadOnly Property All As String
        Get
            Return String.Join("|", Texts)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

' Raises a control's event as a user's click would, through its protected On... method.
Friend Module Ui
    Public Sub Raise(ByVal target As Object, ByVal method As String, Optional ByVal args As EventArgs = Nothing)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {If(args Is Nothing, GetType(EventArgs), args.GetType())}, Nothing).Invoke(target, {If(args, EventArgs.Empty)})
    End Sub
End Module
