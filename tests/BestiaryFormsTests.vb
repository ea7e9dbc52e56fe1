Imports System.Reflection
Imports System.Runtime.InteropServices
Imports UO_Template_Editor

<Collection("UOTemplateEditor")>
Public Class BestiaryFormsTests
    ' Mono takes Application.StartupPath from the process's first argument, here the test host's.
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    <Fact>
    Public Sub EditMinMaxWritesTheTamingRangeIntoTheBestiaryRow()
        ' The editor's Load translates it from the language file beside UOTemplateEditor.exe.
        mono_runtime_set_main_args(1, New String() {GetType(MainFrm).Assembly.Location})
        Dim beasts As New Bestiary
        beasts.clear()
        Dim taming As ListViewItem = CType(Member(beasts, "DataView"), ListView).Items("Taming")
        ' As Bestiary's DataView_SubItemClicked opens it for the Taming row.
        Dim edit As New editMinMax
        edit.main = beasts
        edit.current = taming
        edit.subItem = 2
        edit.variation = 18
        beasts.Enabled = False
        edit.Show()
        Try
            Dim minBox As TextBox = CType(Member(edit, "MinValue"), TextBox)
            Dim maxBox As TextBox = CType(Member(edit, "MaxValue"), TextBox)
            Assert.Equal({"0", "0"}, {minBox.Text, maxBox.Text})
            ' A minimum typed in fills the maximum with minimum + variation.
            minBox.Text = "45.5"
            Assert.Equal("63.5", maxBox.Text)
            CType(Member(edit, "Button1"), Button).PerformClick()
            Assert.Equal("45.5 - 63.5", taming.SubItems(2).Text)
            Assert.True(beasts.changed)
            Assert.True(beasts.Enabled)
        Finally
            edit.Dispose()
            beasts.Dispose()
        End Try
    End Sub
End Class
