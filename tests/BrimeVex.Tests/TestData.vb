<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs in a new working folder holding the shipped site.bin and SiteTree.dat, as the
''' program reads them from its working folder.
''' </summary>
Public Module TestData
    Public Function NewWorkFolder() As String
        Dim shipped As String = AppDomain.CurrentDomain.BaseDirectory
        Dim folder As String = Path.Combine(Path.GetTempPath(), "bvtest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(shipped, "site.bin"), Path.Combine(folder, "site.bin"))
        File.Copy(Path.Combine(shipped, "SiteTree.dat"), Path.Combine(folder, "SiteTree.dat"))
        Directory.SetCurrentDirectory(folder)
        Return folder
    End Function

    Private Const AnyMember As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>
    ''' Calls a handler or method of the program that is not public, as its event would.
    ''' </summary>
    Public Function CallMember(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, AnyMember).Invoke(target, args)
    End Function

    Public Function GetMember(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, AnyMember).GetValue(target)
    End Function

    Public Sub SetMember(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, AnyMember).SetValue(target, value)
    End Sub

    ''' <summary>
    ''' Runs the message loop until done() holds (the browser's events arrive through it), at most
    ''' timeoutMs milliseconds; returns done().
    ''' </summary>
    Public Function PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 10000) As Boolean
        Dim until As DateTime = DateTime.Now.AddMilliseconds(timeoutMs)
        While Not done() AndAlso DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return done()
    End Function

    ''' <summary>
    ''' Answers modal windows from inside their loops, as a user would: every 100 ms, answer runs on
    ''' each open form whose type is named typeName. The caller stops the timer returned.
    ''' </summary>
    Public Function Answering(ByVal typeName As String, ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In New ArrayList(Application.OpenForms)
                                   If frm.GetType().Name = typeName AndAlso frm.Visible Then answer(frm)
                               Next
                           End Sub
        t.Start()
        Return t
    End Function
End Module
