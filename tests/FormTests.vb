<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives fmMain as a user would: the form is shown, its boxes filled, its buttons clicked, and
''' the memo and status bar read. The converter is the stand-in in stubs/.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private Shared ReadOnly Events As String = Path.Combine(Path.GetTempPath(), "usbiicms-events-" & Process.GetCurrentProcess().Id)
    Private ReadOnly form As fmMain

    Shared Sub New()
        File.WriteAllText(Events, "")
        Environment.SetEnvironmentVariable("USBIICMS_EVENTS", Events)
    End Sub

    Public Sub New()
        Environment.SetEnvironmentVariable("USBIICMS_DEVICES", "2")
        Environment.SetEnvironmentVariable("USBIICMS_SLAVES", "40, A0")
        form = New fmMain()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Sub Click(ByVal button As Button, Optional ByVal tab As TabPage = Nothing)
        form.TabControl1.SelectedTab = If(tab, form.TabPage1)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    Private Function Status() As String
        Return form.slb1.Text
    End Function

    <Fact>
    Public Sub StartLoadsThroughTheStandIn()
        Assert.Equal("USB I2C Converter MS - DLL DEMO", form.Text)
        Assert.Equal("INIT USB IIC OK", Status())
    End Sub
End Class
