' The debug view, the kept window position, About and a failed download, in Form1's own handlers,
' in-process. Form1_Load ends the process without the config file in the current folder, so each
' test runs in a folder that holds one.
Public Class Form1Tests
    Implements IDisposable

    ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ReadOnly previous As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "GMC To Radmon 1.2.exe.config"), "")
        Environment.CurrentDirectory = folder
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 1) ' nothing listens there: every download fails
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.CurrentDirectory = previous
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub AFailedDownloadIsShownAsAnError()
        Using form As Form1 = Shown()
            Assert.NotEqual("", form.Controls("TextBoxDebugRadmon").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingTheInfoBoxSwitchesBetweenCompactAndDebugSize()
        Using form As Form1 = Shown()
            Dim click As Reflection.MethodInfo = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            click.Invoke(form.Controls("TextBoxInfo"), {EventArgs.Empty})
            Assert.Equal(New Drawing.Size(321, 343), form.Size)
            click.Invoke(form.Controls("TextBoxInfo"), {EventArgs.Empty})
            Assert.Equal(New Drawing.Size(254, 158), form.Size)
        End Using
    End Sub

    <Fact>
    Public Sub AClosedWindowReopensWhereItWas()
        Dim form As Form1 = Shown()
        form.Location = New Drawing.Point(321, 234)
        form.Close()
        Using reopened As Form1 = Shown()
            Assert.Equal(New Drawing.Point(321, 234), reopened.Location)
        End Using
    End Sub

    <Fact>
    Public Sub TheQuestionMarkButtonShowsAbout()
        Using form As Form1 = Shown()
            CType(form.Controls("Button1"), Button).PerformClick()
            Assert.True(Application.OpenForms.OfType(Of FormAbout)().Single().Visible)
        End Using
    End Sub
End Class
