Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms and controls on the test's own thread.
''' </summary>
Module UI

    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>Pumps the message loop until the condition holds or the time runs out.</summary>
    Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim until As DateTime = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ''' <summary>Runs the action, closes every message box it opens and returns their texts.</summary>
    Function Messages(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim closer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                    texts.Add(CStr(box.GetType.GetField("msgbox_text", Members).GetValue(box)))
                    box.Close()
                Next
            End Sub
        closer.Start()
        Try
            action()
        Finally
            closer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Reads a private field or property.</summary>
    Function Peek(ByVal target As Object, ByVal name As String) As Object
        Dim field As FieldInfo = target.GetType.GetField(name, Members)
        If field IsNot Nothing Then Return field.GetValue(target)
        Return target.GetType.GetProperty(name, Members).GetValue(target)
    End Function

    ''' <summary>Calls a private method, such as an event handler.</summary>
    Sub Raise(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType.GetMethod(name, Members).Invoke(target, args)
    End Sub

    ''' <summary>Clicks a check box, which turns it over.</summary>
    Sub Click(ByVal box As CheckBox)
        GetType(Control).GetMethod("OnClick", Members).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Moves the focus out of a box, as a click elsewhere does.</summary>
    Sub Leave(ByVal box As Control)
        GetType(Control).GetMethod("OnLeave", Members).Invoke(box, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A file in the folder that the program reads its settings from.</summary>
    Function Beside(ByVal name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

End Module
