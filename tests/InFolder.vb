<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program reads and writes its files in the current folder, so each test runs in a new one.
''' </summary>
Public MustInherit Class InFolder
    Implements IDisposable

    Private ReadOnly home As String = Environment.CurrentDirectory
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())

    Protected Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
    End Sub

    ''' <summary>Raises a control's Click as a mouse click would, reaching the handlers joined to it.</summary>
    Protected Shared Sub ClickOn(ByVal target As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>What the web stand-in serves for a URL's host and path, from its sample folder.</summary>
    Protected Shared Function Served(ByVal host As String, ByVal file As String) As Byte()
        Return IO.File.ReadAllBytes(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "WebStandIn", "sample", host, file))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each open As Form In New Collections.ArrayList(Application.OpenForms)
            open.Dispose()
        Next
        Environment.CurrentDirectory = home
        Directory.Delete(folder, True)
    End Sub
End Class
