Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one UI thread, as the program runs on its own, over a service table of
''' their own, and answers the windows that the program opens.
''' </summary>
Friend Module Harness
    ''' <summary>
    ''' Test bodies wait here for the UI thread. GetConsumingEnumerable blocks that thread between
    ''' items, so one thread serves every test in turn.
    ''' </summary>
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                ' With ThrowException, an exception from a handler that a message
                                ' loop runs, such as the loop inside ShowDialog, leaves through
                                ' that loop to the test instead of showing the Windows Forms error
                                ' dialog and carrying on.
                                Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        ' Windows Forms needs a single-threaded apartment, and every form of every test is created
        ' on this thread.
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Blocks the calling thread until the UI thread has run the test. A failure is rethrown here
    ''' through ExceptionDispatchInfo, which keeps its original stack trace for xUnit.
    ''' </summary>
    Public Sub OnUi(ByVal test As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             test()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Writes a service table: name, display name and status a row.</summary>
    Public Function NewTable(ParamArray rows As String()) As String
        ' Each call gets a fresh random folder, so files that tests create beside the table, such
        ' as the scheduler markers, start absent.
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Dim table As String = Path.Combine(folder, "services.txt")
        ' "A|Alpha|Running" is written as A, Alpha and Running separated by tabs, the layout the
        ' ServiceController used here reads.
        File.WriteAllLines(table, rows.Select(Function(r) r.Replace("|", ControlChars.Tab)))
        ' SERVICE_TABLE is process-wide and is read again on every ServiceController call, so the
        ' latest NewTable serves all controllers, including ones created earlier.
        Environment.SetEnvironmentVariable("SERVICE_TABLE", table)
        Return table
    End Function

    Public Function StatusIn(ByVal table As String, ByVal serviceName As String) As String
        ' Returns the third field of the first row whose first field is serviceName, e.g.
        ' "Running" for "A" in a table made from "A|Alpha|Running". First throws when no row
        ' matches.
        Return File.ReadAllLines(table).Select(Function(l) l.Split(ControlChars.Tab)).First(Function(f) f(0) = serviceName)(2)
    End Function

    Public Sub Config(ByVal groups As String)
        ' Replaces only the in-memory settings. Config("") gives an ExpectedServices root with no
        ' groups, and nothing is written to ConfigFile.
        eldeTix.settings.LoadXml("<?xml version=""1.0"" encoding=""utf-8"" ?><ExpectedServices>" & groups & "</ExpectedServices>")
    End Sub

    Public ReadOnly Property ConfigFile As String
        Get
            Return Path.Combine(Application.StartupPath, "ExpectedServices.xml")
        End Get
    End Property

    Public Function Tray() As ContextMenuStrip
        Return CType(ModuleMember("popTray").GetValue(Nothing), ContextMenuStrip)
    End Function

    ''' <summary>Lists the services and builds the tray menu, as Main does.</summary>
    Public Function StartMenu() As ContextMenuStrip
        ' allServices is shared across tests, so it is emptied before getAllServices runs against
        ' the current table. buildMenu then builds the tray from the settings that Config loaded.
        eldeTix.allServices.Clear()
        CallModule("getAllServices")
        eldeTix.buildMenu()
        Return Tray()
    End Function

    Public Function ModuleMember(ByVal name As String) As FieldInfo
        Return GetType(eldeTix).GetField(name, BindingFlags.NonPublic Or BindingFlags.Static)
    End Function

    Public Sub CallModule(ByVal name As String, ParamArray args As Object())
        GetType(eldeTix).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, args)
    End Sub

    Public Function Item(ByVal items As ToolStripItemCollection, ByVal text As String) As ToolStripMenuItem
        ' Separators and other items that aren't menu items are skipped. First throws if no menu
        ' item has exactly this text.
        Return items.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = text)
    End Function

    ''' <summary>Opens a submenu of the tray menu, which raises its DropDownOpening.</summary>
    Public Sub Open(ByVal menuItem As ToolStripMenuItem)
        ' The tray is shown around the call and closed after it, so no menu stays open into the
        ' next test.
        Tray().Show(New Drawing.Point(0, 0))
        menuItem.ShowDropDown()
        menuItem.HideDropDown()
        Tray().Close()
    End Sub

    ''' <summary>
    ''' Runs action and hands each window that it opens to answer, which must close it; returns
    ''' the windows in the order they opened. A window still open after five seconds is closed,
    ''' and fails the test.
    ''' </summary>
    Public Function Answering(ByVal action As Action, ByVal answer As Action(Of Form)) As List(Of Form)
        Dim seen As New Dictionary(Of Form, Date)
        Dim failure As Exception = Nothing
        ' A Windows Forms timer ticks on this thread, and only while a message loop runs. Windows
        ' are therefore answered only while action pumps messages, as inside ShowDialog or
        ' MessageBox, and a modeless form still open when action returns is never answered.
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' ToArray copies the open forms first, because answering closes
                                   ' forms and so changes Application.OpenForms during the loop.
                                   ' Hidden forms are skipped.
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Visible).ToArray()
                                       If Not seen.ContainsKey(f) Then
                                           seen.Add(f, Date.Now)
                                           Try
                                               answer(f)
                                           Catch ex As Exception
                                               ' Only the first failure is kept. Closing the form
                                               ' ends its modal loop so that action can return.
                                               If failure Is Nothing Then failure = ex
                                               f.Close()
                                           End Try
                                       ElseIf Date.Now - seen(f) > TimeSpan.FromSeconds(5) Then
                                           If failure Is Nothing Then failure = New Exception(f.GetType().Name & " stayed open")
                                           f.Close()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            ' The timer is stopped even when action throws. That exception then leaves the
            ' function, and any failure the timer recorded is dropped.
            timer.Stop()
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return seen.Keys.ToList()
    End Function

    Public Function Closing(ByVal action As Action) As List(Of Form)
        Return Answering(action, Sub(f) f.Close())
    End Function

    Public Function MessageText(ByVal box As Form) As String
        ' Reads the non-public msgbox_text field of the message box's form class. Where that class
        ' has no such field, GetField gives Nothing and this line throws.
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function
End Module
