' Test helper: runs every test on one UI thread (the program's default instances live per thread),
' answers the program's message boxes, and gives each test a freshly set-up user and data folder.
Imports System.Collections.Concurrent
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Answers As New Queue(Of Object)
    ''' <summary>The texts of the message boxes shown since the last FreshData.</summary>
    Friend ReadOnly Shown As New List(Of String)
    Private Closer As Windows.Forms.Timer

    ''' <summary>The program's default form instances (My.Forms) on the UI thread.</summary>
    Friend ReadOnly Property Forms As WindowsApplication1.My.MyProject.MyForms
        Get
            Return WindowsApplication1.My.MyProject.Forms
        End Get
    End Property

    Sub New()
        Dim t As New Thread(Sub()
                                For Each a As Action In Work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
    End Sub

    ''' <summary>Runs body on the UI thread and rethrows what it threw.</summary>
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             If Closer Is Nothing Then
                                 Closer = New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                 AddHandler Closer.Tick, AddressOf CloseDialogs
                             End If
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(120000) Then Throw New TimeoutException("UI thread hangs")
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The next message boxes get these answers (MsgBoxResult), input boxes these texts
    ''' (String), in order; a box with no answer queued gets OK.</summary>
    Sub Answer(ByVal ParamArray given() As Object)
        For Each a As Object In given
            Answers.Enqueue(a)
        Next
    End Sub

    ''' <summary>Calls a form's private event handler, e.g. Handler(f, "ListBox1_MouseUp", args).</summary>
    Sub Handler(ByVal target As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing, Optional ByVal sender As Object = Nothing)
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, New Object() {If(sender, target), If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Raises a control's event as the user would, through its On method, e.g. Raise(g, "OnMouseUp", args).</summary>
    Sub Raise(ByVal c As Control, ByVal onName As String, ByVal e As EventArgs)
        c.GetType().GetMethod(onName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>Points $BROWSER at a script that writes down the address it is given; the function
    ''' returned waits for that address and returns it.</summary>
    Function Browser() As Func(Of String)
        Dim log As String = Path.GetTempFileName()
        File.WriteAllText(log & ".sh", "#!/bin/sh" & vbLf & "echo ""$1"" > " & log & vbLf)
        Shell("chmod +x " & log & ".sh", AppWinStyle.Hide, True)
        Environment.SetEnvironmentVariable("BROWSER", log & ".sh")
        Return Function()
                   For n As Integer = 1 To 100
                       If File.ReadAllText(log) <> "" Then Exit For
                       Thread.Sleep(50)
                   Next
                   Return File.ReadAllText(log).Trim()
               End Function
    End Function

    ''' <summary>Lets the forms handle what is queued until done() holds, for at most 5 seconds (the
    ''' window manager's activations come in their own time).</summary>
    Sub PumpUntil(ByVal done As Func(Of Boolean))
        For n As Integer = 1 To 250
            If done() Then Return
            Pump(2)
        Next
    End Sub

    ''' <summary>The room a form's window takes on the screen as the X server holds it (through Mono's
    ''' own call of Xlib): its size while mapped, none while unmapped.</summary>
    Function ScreenRoom(ByVal f As Form) As Size
        Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Instance
        Dim swf As Reflection.Assembly = GetType(Form).Assembly
        Dim x11 As Type = swf.GetType("System.Windows.Forms.XplatUIX11")
        Dim hwnd As Object = swf.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {f.Handle})
        Dim args() As Object = {x11.GetField("DisplayHandle", Hidden).GetValue(Nothing), hwnd.GetType().GetField("whole_window", Hidden).GetValue(hwnd), Activator.CreateInstance(swf.GetType("System.Windows.Forms.XWindowAttributes"))}
        x11.GetMethod("XGetWindowAttributes", Hidden).Invoke(Nothing, args)
        Dim field As Func(Of String, Integer) = Function(n) CInt(args(2).GetType().GetField(n, Hidden).GetValue(args(2)))
        Return If(field("map_state") = 2, New Size(field("width"), field("height")), Size.Empty) ' 2: IsViewable
    End Function

    ''' <summary>Lets the forms handle what is queued (events, timers).</summary>
    Sub Pump(Optional ByVal times As Integer = 20)
        For n As Integer = 1 To times
            Application.DoEvents()
            Thread.Sleep(10)
        Next
    End Sub

    Private Sub CloseDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal Then Continue For
            Dim a As Object = If(Answers.Count > 0, Answers.Dequeue(), MsgBoxResult.Ok)
            If f.GetType().Name = "MessageBoxForm" Then
                Shown.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = CType(a, DialogResult)
            Else
                For Each c As Control In f.Controls
                    If TypeOf c Is TextBox Then c.Text = CStr(a)
                Next
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>Closes every screen, erases the settings and does the program's first use
    ''' (LoginForm1, then ディレクトリ設定) on a new temporary device for data and backups, which
    ''' leaves 開始 open. Returns the device.</summary>
    Function FreshData() As String
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        ' Hidden default instances are not open forms; each is disposed, to be made anew as at a start.
        For Each p As Reflection.PropertyInfo In GetType(WindowsApplication1.My.MyProject.MyForms).GetProperties()
            p.SetValue(Forms, Nothing)
        Next
        DGV1D = Nothing
        ' A message box whose loop ended on a pending quit (after Application.Exit) stays on Mono's list of
        ' modal dialogs, which then takes the activation of any disabled form, as at a start none would.
        CType(GetType(Form).GetField("modal_dialogs", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), ArrayList).Clear()
        Shown.Clear()
        Answers.Clear()
        Try
            DeleteSetting(Reg_Appl)
        Catch ex As ArgumentException
        End Try
        Dim dev As String = Path.Combine(Path.GetTempPath(), "k2k" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
        Directory.CreateDirectory(dev)
        Reg_Dev = "" : BackUp_Dev = "" : DbDir = "K2Kakeibo" : BkUpDbDir = "K2Kakeibo_BackUP" : Cur_Day = ""
        Forms.LoginForm1.Show()
        Dim d As ディレクトリ設定 = Forms.ディレクトリ設定
        d.ComboBox1.Items.Add(dev) : d.ComboBox1.SelectedItem = dev
        d.ComboBox2.Items.Add(dev) : d.ComboBox2.SelectedItem = dev
        ' Its questions (same device for both, copy an earlier folder) get OK: go on, start empty.
        d.Button1.PerformClick()
        Pump()
        Return dev
    End Function
End Module
