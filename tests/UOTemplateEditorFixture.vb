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
