<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives a real Form1, shown on the one window thread below, as a user would: controls by name,
''' clicks and selections, and the texts the window shows.
''' </summary>
Module Window

    ''' <summary>
    ''' The one window thread: Mono's Windows Forms keeps its timers to the first thread that shows a form.
    ''' </summary>
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)

    Sub Run(ByVal body As Action(Of Form1))
        Static ui As Threading.Thread = StartWindowThread()
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim done As New Threading.ManualResetEventSlim()
        work.Add(Sub()
                     Dim form As New Form1()
                     Try
                         form.Show()
                         body(form)
                     Catch ex As Exception
                         failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                     Finally
                         form.Close()
                         form.Dispose()
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        failure?.Throw()
    End Sub

    Private Function StartWindowThread() As Threading.Thread
        Dim ui As New Threading.Thread(
            Sub()
                For Each item In work.GetConsumingEnumerable()
                    item()
                Next
            End Sub) With {.IsBackground = True}
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        Return ui
    End Function

    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Sub Click(ByVal form As Form, ByVal ParamArray names As String())
        For Each name In names
            Find(Of Button)(form, name).PerformClick()
        Next
    End Sub

    Sub Choose(ByVal form As Form, ByVal box As String, ByVal item As Object)
        Dim combo = Find(Of ComboBox)(form, box)
        combo.SelectedIndex = combo.Items.IndexOf(item)
    End Sub

    Function Shown(ByVal form As Form, ByVal name As String) As String
        Return Find(Of Control)(form, name).Text
    End Function

    ''' <summary>Lets the window handle its messages until done, or for ms milliseconds at most.</summary>
    Function PumpUntil(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 5000) As Boolean
        Dim deadline = Date.Now.AddMilliseconds(ms)
        Do Until done() OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ''' <summary>Does what, closing each message box it brings up, and returns the texts of those boxes.</summary>
    Function Said(ByVal form As Form, ByVal what As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New Timer With {.Interval = 100, .Enabled = True}
            AddHandler closer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot form).ToList()
                        texts.AddRange(box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Select(Function(f) f.GetValue(box)).OfType(Of String))
                        box.Close()
                    Next
                End Sub
            what()
        End Using
        Return texts
    End Function

    Sub Pump(ByVal ms As Integer)
        PumpUntil(Function() False, ms)
    End Sub

End Module
