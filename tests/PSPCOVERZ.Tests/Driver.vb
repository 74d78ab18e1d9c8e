Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports PSPCOVERZ

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real forms as a user would: each test body runs on the one UI thread, and WinForms
''' timers answer the splash and the dialogs that the program opens, by clicking their buttons.
''' </summary>
Public Module Driver
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Thread
    Private ReadOnly watchers As New List(Of System.Windows.Forms.Timer)

    ''' <summary>
    ''' Runs body on the one UI thread that all tests share, as Mono's WinForms serves one thread's
    ''' timers, and rethrows its failure.
    ''' </summary>
    Public Sub OnUiThread(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        Dim leftOpen As String = Nothing
        work.Add(Sub()
                     ' A dialog that nobody answers is closed after 20 seconds, and the test fails.
                     Dim watchdog As New System.Windows.Forms.Timer With {.Interval = 20000}
                     AddHandler watchdog.Tick, Sub()
                                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                                       leftOpen &= f.GetType().Name & " '" & f.Text & "' "
                                                       f.Dispose()
                                                   Next
                                               End Sub
                     watchdog.Start()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     watchdog.Dispose()
                     watchers.ForEach(Sub(w) w.Dispose())
                     watchers.Clear()
                     ' What a failed test left open must not answer for the next one.
                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                         f.Dispose()
                     Next
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromSeconds(60)) Then Throw New TimeoutException("the UI thread hung behind a dialog")
        If leftOpen IsNot Nothing Then Throw New Exception("no one answered " & leftOpen)
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' A fresh working folder holding the program's default template and photos, made current,
    ''' as the start command runs the program from its data folder.
    ''' </summary>
    Public Function NewWorkFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "pspcoverz-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In {"PSPTemplateBlack.gif", "PSPTop.jpg", "PSPBottom.jpg"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(folder, name))
        Next
        Environment.CurrentDirectory = folder
        Return folder
    End Function

    ''' <summary>
    ''' Starts Main as Sub Main does and clicks the splash's Continue once it is enabled; returns
    ''' after the Load handler, with the window shown.
    ''' </summary>
    Public Function StartMain() As Main
        WhenShown(Function(f) TypeOf f Is Splash AndAlso Find(Of Button)(f, "Button1").Enabled,
                  Sub(f) Find(Of Button)(f, "Button1").PerformClick())
        Dim m As New Main
        m.Show()
        Return m
    End Function

    ''' <summary>
    ''' Once a visible form that fits shows up, runs answer on it, once, from a timer on this thread.
    ''' </summary>
    Public Sub WhenShown(ByVal fits As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        watchers.Add(timer)
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Visible AndAlso fits(f) Then
                                           timer.Stop()
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Public Sub WhenShown(Of T As Form)(ByVal answer As Action(Of T))
        WhenShown(Function(f) TypeOf f Is T, Sub(f) answer(DirectCast(f, T)))
    End Sub

    ''' <summary>
    ''' Answers the next file dialog: types the path into its file name box and clicks Open or Save.
    ''' </summary>
    Public Sub AnswerFileDialog(ByVal fileName As String)
        WhenShown(Function(f) f.GetType().Name = "DialogForm" AndAlso All(Of ComboBox)(f).Any(),
                  Sub(f)
                      All(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                      All(Of Button)(f).First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Answers the next message box with its first button and hands back the text it showed.
    ''' </summary>
    Public Function AnswerMessageBox() As Func(Of String)
        Dim shown As String = Nothing
        WhenShown(Function(f) f.GetType().Name = "MessageBoxForm",
                  Sub(f)
                      shown = CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                      All(Of Button)(f).First().PerformClick()
                  End Sub)
        Return Function() shown
    End Function

    ''' <summary>
    ''' Clicks File or Help, then the named command, as the menu bar does.
    ''' </summary>
    Public Sub ClickMenu(ByVal m As Main, ByVal menu As String, ByVal command As String)
        Dim top As MenuItem = m.Menu.MenuItems.Cast(Of MenuItem)().First(Function(i) i.Text.Replace("&", "") = menu)
        top.MenuItems.Cast(Of MenuItem)().First(Function(i) i.Text.Replace("&", "") = command).PerformClick()
    End Sub

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    Public Function All(Of T As Control)(ByVal parent As Control) As IEnumerable(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(DirectCast(c, T))
            found.AddRange(All(Of T)(c))
        Next
        Return found
    End Function

    ''' <summary>
    ''' The key|value lines of CONFIG.DAT in the working folder.
    ''' </summary>
    Public Function ConfigFile() As Dictionary(Of String, String)
        Return File.ReadAllLines("CONFIG.DAT").ToDictionary(Function(l) l.Split("|"c)(0), Function(l) l.Split("|"c)(1))
    End Function
End Module
