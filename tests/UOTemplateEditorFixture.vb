Imports System.Reflection
Imports System.Runtime.InteropServices

' Shared by the 005 tests (collection "UOTemplateEditor"): before the first of them runs, the
' process is started as UOTemplateEditor.exe, beside which the shipped data is copied. Mono takes
' Application.StartupPath from the process's first argument, otherwise the test host's.
<CollectionDefinition("UOTemplateEditor")>
Public Class UOTemplateEditorFixture
    Implements ICollectionFixture(Of UOTemplateEditorFixture)

    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Public Sub New()
        mono_runtime_set_main_args(1, New String() {GetType(UO_Template_Editor.MainFrm).Assembly.Location})
    End Sub
End Class

' Also shared by the 005 tests: Friend controls, default instances and Private handlers are
' reached by reflection.
Friend Module Reflected
    Friend Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Function Member(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = If(TypeOf owner Is Type, CType(owner, Type), owner.GetType())
        Return t.GetProperty(name, Flags).GetValue(If(TypeOf owner Is Type, Nothing, owner))
    End Function

    ' A handler called as its event calls it.
    Friend Sub Raise(ByVal owner As Object, ByVal handler As String, Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing)
        owner.GetType().GetMethod(handler, Flags).Invoke(owner, New Object() {sender, If(e, EventArgs.Empty)})
    End Sub

    ' A click on a button or menu item, through the handlers joined to its Click event.
    Friend Sub Click(ByVal owner As Object, ByVal name As String)
        Dim ctl As Object = Member(owner, name)
        ctl.GetType().GetMethod("OnClick", Flags).Invoke(ctl, New Object() {EventArgs.Empty})
    End Sub
End Module

' Answers, in turn, each modal window that opens (message box, file dialog) with the given button,
' as the user would, and notes its caption in Seen (a message box's text in Texts); an answer starting
' with "/" is a path typed into a file dialog. One that never offers the button is closed after a few seconds.
Friend Class ModalAnswers
    Friend ReadOnly Seen As New List(Of String)
    Friend ReadOnly Texts As New List(Of String)
    Private presser As Timer

    Friend Sub Answer(ByVal ParamArray answers As String())
        Dim queue As New Queue(Of String)(answers)
        Dim ticks As Integer = 0
        presser = New Timer With {.Interval = 100}
        AddHandler presser.Tick, Sub()
                                     ticks += 1
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         If Not f.Modal Then Continue For
                                         Dim a As String = queue.Peek()
                                         If a.StartsWith("/") Then
                                             f.Controls.OfType(Of ComboBox)().First(Function(x) x.GetType() Is GetType(ComboBox) AndAlso x.DropDownStyle = ComboBoxStyle.DropDown).Text = a
                                             a = If(f.Controls.OfType(Of Button)().Any(Function(x) x.Text = "Save"), "Save", "Open")
                                         End If
                                         Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = a)
                                         If b Is Nothing And ticks > 50 Then Seen.Add("?" & f.Text) : f.Close() : Return
                                         If b Is Nothing Then Continue For
                                         Seen.Add(f.Text)
                                         Texts.Add(CStr(f.GetType().GetField("msgbox_text", Flags)?.GetValue(f)))
                                         queue.Dequeue()
                                         If queue.Count = 0 Then presser.Stop()
                                         b.PerformClick()
                                         Return
                                     Next
                                 End Sub
        presser.Start()
    End Sub

    Friend Sub [Stop]()
        If presser IsNot Nothing Then presser.Stop()
    End Sub
End Class
