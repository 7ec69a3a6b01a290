Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Sets the program up as Sub Main does (cfn_StartInit, data folder under a fresh APPDATA with the
''' program folder's csv and png files), and answers the message boxes and dialogs a job opens.
''' </summary>
Public Class AppFixture
    Implements IDisposable

    Public ReadOnly AppData As String
    Public ReadOnly DataFolder As String
    ''' <summary>Texts of the message boxes shown while the fixture lived, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next message boxes (OK is used when empty).</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>Called on each other modal form as it opens; it fills and closes the form.</summary>
    Public ReadOnly Dialogs As New Queue(Of Action(Of Form))

    Private WithEvents Watch As New Timer With {.Interval = 50}
    ' Weak, so that a form the program drops can still be collected while the fixture lives.
    Private ReadOnly Handled As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Form, Object)
    Private Shared ReadOnly MsgText As FieldInfo =
        GetType(MessageBox).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm") _
            .GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)

    Public Sub New()
        AppData = Path.Combine(Path.GetTempPath(), "valriro-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(AppData)
        Environment.SetEnvironmentVariable("APPDATA", AppData)
        cfn_StartInit("MULTIRUNCHECK_NO")
        gsDATAFOLDER = gsAPP_DATA & "\FAHSDATA\"
        DataFolder = Path.Combine(AppData, "FAHSDATA")
        Directory.CreateDirectory(DataFolder)
        For Each f In Directory.GetFiles(cfn_AppPath()).Where(Function(x) x.EndsWith(".csv") Or x.EndsWith(".png"))
            File.Copy(f, Path.Combine(DataFolder, Path.GetFileName(f)), True)
        Next
        Watch.Start()
    End Sub

    ''' <summary>The path of a file in the data folder.</summary>
    Public Function Data(name As String) As String
        Return Path.Combine(DataFolder, name)
    End Function

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim seen As Object = Nothing
            If Not f.Modal OrElse Handled.TryGetValue(f, seen) OrElse Not f.Visible Then Continue For
            Handled.Add(f, Nothing)
            If MsgText IsNot Nothing AndAlso f.GetType() Is MsgText.DeclaringType Then
                Messages.Add(CStr(MsgText.GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf Dialogs.Count > 0 Then
                Dialogs.Dequeue()(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
        Watch.Dispose()
        Try
            Directory.Delete(AppData, True)
        Catch
        End Try
    End Sub
End Class
