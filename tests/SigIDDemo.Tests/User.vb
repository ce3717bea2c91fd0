Imports System.Reflection

' Every test drives the one Form1 it shows, and the sensor is one per process.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses Form1 as a person does: shows it, clicks its buttons and answers each dialog that a click
''' opens, in order. An answer that is a caption of the dialog's buttons clicks that button; any
''' other answer is typed into the dialog's entry box and accepted. The text of every message box
''' is kept in Messages; a dialog that no answer is left for is closed.
''' </summary>
Public NotInheritable Class User
    Implements IDisposable

    Public ReadOnly Form As New SigIDDemo.Form1()
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly answers As New Queue(Of String)
    Private WithEvents Watch As New Timer With {.Interval = 20}
    Private answered As Form

    Public Sub New()
        Form.Show()
        Application.DoEvents()
    End Sub

    Public Function Find(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True).Single(), T)
    End Function

    Public ReadOnly Property SigID As AxSIGIDLib.AxSigID
        Get
            Return Find(Of AxSIGIDLib.AxSigID)("AxSigID1")
        End Get
    End Property

    Public ReadOnly Property Users As String()
        Get
            Return Find(Of ComboBox)("cboUsers").Items.Cast(Of String)().ToArray()
        End Get
    End Property

    Public Sub Click(button As String, ParamArray replies As String())
        Messages.Clear()
        For Each reply In replies
            answers.Enqueue(reply)
        Next
        Watch.Start()
        Find(Of Button)(button).PerformClick()
        Watch.Stop()
        Assert.Empty(answers)
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs) Handles Watch.Tick
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f IsNot answered)
        If dialog Is Nothing Then Return
        answered = dialog
        Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
        If answers.Count = 0 Then
            dialog.Close()
            Return
        End If
        Dim reply = answers.Dequeue()
        Dim button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = reply)
        If button Is Nothing Then
            dialog.Controls.OfType(Of TextBox)().Cast(Of Control)().DefaultIfEmpty(dialog.ActiveControl).First().Text = reply
            button = CType(dialog.AcceptButton, Button)
        End If
        button.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
        Form.Dispose()
    End Sub
End Class

''' <summary>
''' The stand-in sensor of this test: SIGID_FINGER names an image in a folder of its own, which Put
''' draws and Lift takes away.
''' </summary>
Public NotInheritable Class Sensor
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sigid-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Environment.SetEnvironmentVariable("SIGID_FINGER", Path.Combine(Folder, "finger.png"))
    End Sub

    ''' <summary>A 64 x 64 finger, dark where the pattern says so; a pattern that is never dark is a flat image.</summary>
    Public Sub Put(dark As Func(Of Integer, Integer, Boolean))
        Using image As New Bitmap(64, 64)
            For y = 0 To 63
                For x = 0 To 63
                    image.SetPixel(x, y, If(dark(x, y), Color.Black, Color.LightGray))
                Next
            Next
            image.Save(Path.Combine(Folder, "finger.png"), Imaging.ImageFormat.Png)
        End Using
    End Sub

    Public Sub Lift()
        File.Delete(Path.Combine(Folder, "finger.png"))
    End Sub

    Public Function InFolder(name As String) As String
        Return Path.Combine(Folder, name)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIGID_FINGER", Nothing)
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>Fingers to put on the sensor: three that differ from each other, and an image with no fingerprint.</summary>
Public Module Fingers
    Public ReadOnly Upright As Func(Of Integer, Integer, Boolean) = Function(x, y) x Mod 8 < 4
    Public ReadOnly Level As Func(Of Integer, Integer, Boolean) = Function(x, y) y Mod 8 < 4
    Public ReadOnly Checkered As Func(Of Integer, Integer, Boolean) = Function(x, y) (x \ 8 + y \ 8) Mod 2 = 0
    Public ReadOnly Flat As Func(Of Integer, Integer, Boolean) = Function(x, y) False
End Module
