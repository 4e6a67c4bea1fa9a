Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports WorkingTime.My

''' <summary>
''' Runs every test on one thread that owns all the forms, and starts the program's main window on
''' a projects folder of the test's own.
''' </summary>
Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Sub Pump(Optional ByVal ms As Integer = 200)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until
    End Sub

    ''' <summary>
    ''' Closes every window and drops the forms' default instances, clears the counters, resets the
    ''' settings and points the projects folder at a new temporary folder holding the given files
    ''' (name, content), then starts the main window.
    ''' </summary>
    Function StartProgram(ParamArray files() As String) As String
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
        For Each defaultInstance As PropertyInfo In MyProject.Forms.GetType().GetProperties()
            defaultInstance.SetValue(MyProject.Forms, Nothing)
        Next
        WorkingTime.Projects.projectsCounter.Clear()
        MySettings.Default.Reset()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & "/"
        Directory.CreateDirectory(folder)
        For i As Integer = 0 To files.Length - 1 Step 2
            File.WriteAllText(folder & files(i) & ".proj", files(i + 1))
        Next
        MySettings.Default.sProjectsFolder = folder
        MyProject.Forms.Form_projectManager.Show()
        Pump()
        Return folder
    End Function

    Function Grid() As DataGridView
        Return MyProject.Forms.Form_projectManager.DgridView_projects
    End Function

    Function RowOf(ByVal project As String) As DataGridViewRow
        Return Grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(4).Value) = project)
    End Function

    Sub SelectRow(ByVal project As String)
        Grid.ClearSelection()
        RowOf(project).Selected = True
    End Sub

    ''' <summary>
    ''' Selects the project and opens its counter from the main window's tool bar.
    ''' </summary>
    Function OpenCounter(ByVal project As String) As WorkingTime.CtrlCounter
        SelectRow(project)
        MyProject.Forms.Form_projectManager.ToolBtn_counter.PerformClick()
        Pump()
        Return CType(MyProject.Forms.Form_counter.myFlowPanel.Controls(project), WorkingTime.CtrlCounter)
    End Function

    ''' <summary>
    ''' Handles the next modal window once it opens: a timer hands it to act.
    ''' </summary>
    Sub OnNextDialog(ByVal act As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim opened As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not before.Contains(f))
                               If opened Is Nothing Then Exit Sub
                               t.Stop()
                               act(opened)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Answers the next message box and hands back its text (read from Mono's MessageBoxForm).
    ''' </summary>
    Function AnswerNextMessage(ByVal answer As DialogResult) As Func(Of String)
        Dim text As String = Nothing
        OnNextDialog(Sub(f)
                         text = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                         f.DialogResult = answer
                     End Sub)
        Return Function() text
    End Function

    ''' <summary>
    ''' The colour of an image's first pixel: the placeholder images are one colour each.
    ''' </summary>
    Function ColourOf(ByVal image As Object) As Integer
        Return CType(image, Bitmap).GetPixel(0, 0).ToArgb()
    End Function

    ''' <summary>
    ''' A private member of the program's forms, as a person reaches it with the mouse or the keyboard.
    ''' </summary>
    Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim prop As PropertyInfo = target.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return prop.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function
End Module
