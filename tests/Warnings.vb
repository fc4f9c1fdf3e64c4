Imports System.Reflection

' The forms share one UI, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Closes each modal warning as a user pressing OK would, and keeps its text.
''' </summary>
Friend Class Warnings
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private WithEvents oTimer As New Timer() With {.Interval = 50}

    Public Sub New()
        oTimer.Start()
    End Sub

    Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles oTimer.Tick
        For Each oForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Mono's message box keeps its text in a private field.
            Dim oText As FieldInfo = oForm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If oText IsNot Nothing Then
                Texts.Add(CStr(oText.GetValue(oForm)))
                oForm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        oTimer.Dispose()
    End Sub
End Class
