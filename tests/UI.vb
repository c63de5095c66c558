Imports System.Reflection

''' <summary>
''' Runs each test on one long-lived thread, as the program runs its forms, with a fresh option
''' file and MainForm's default instance created and loaded as My.Application does it.
''' </summary>
Module UI

    Private ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)
    Private worker As Threading.Thread
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private answerTimer As Timer
    Private serverAddress As String

    Public ReadOnly Property Stubs As String
        Get
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.Directory.Exists(IO.Path.Combine(folder, "stubs", "host"))
                folder = IO.Path.GetDirectoryName(folder.TrimEnd("/"c))
            Loop
            Return IO.Path.Combine(folder, "stubs")
        End Get
    End Property

    Public ReadOnly Property HostEnglish As String
        Get
            Return IO.Path.Combine(Stubs, "host", "Languages", "English.txt")
        End Get
    End Property

    ''' <summary>
    ''' The German original that the stand-in server serves, also opened as a translation.
    ''' </summary>
    Public ReadOnly Property GermanFile As String
        Get
            Return IO.Path.Combine(Stubs, "langver", "EAC_German_001.txt")
        End Get
    End Property

    ''' <summary>
    ''' The address of the stand-in server (stubs/StubServer), started on a free port of this
    ''' machine on first use.
    ''' </summary>
    Public ReadOnly Property Server As String
        Get
            If serverAddress Is Nothing Then
                Dim probe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
                probe.Start()
                Dim port As Integer = CType(probe.LocalEndpoint, System.Net.IPEndPoint).Port
                probe.Stop()
                StubServer.Program.Serve(port, IO.Path.Combine(Stubs, "langver"))
                serverAddress = "http://127.0.0.1:" & port & "/"
            End If
            Return serverAddress
        End Get
    End Property

    ''' <summary>
    ''' Hands out the program's resources as they are, each bitmap tagged with its name, so that a
    ''' test can tell which one the code picked among the blank placeholders.
    ''' </summary>
    Private Class TaggingResourceManager
        Inherits Resources.ResourceManager

        Sub New()
            MyBase.New("EACtranslator.Resources", GetType(UI).Assembly)
        End Sub

        Public Overrides Function GetObject(ByVal name As String, ByVal culture As Globalization.CultureInfo) As Object
            Dim value As Object = MyBase.GetObject(name, culture)
            If TypeOf value Is Bitmap Then CType(value, Bitmap).Tag = name
            Return value
        End Function
    End Class

    Sub Run(ByVal body As Action)
        SyncLock jobs
            If worker Is Nothing Then
                GetType(UI).Assembly.GetType("EACtranslator.My.Resources.Resources").GetField("resourceMan", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New TaggingResourceManager)
                worker = New Threading.Thread(Sub()
                                                  For Each job As Action In jobs.GetConsumingEnumerable()
                                                      job()
                                                  Next
                                              End Sub)
                worker.IsBackground = True
                worker.SetApartmentState(Threading.ApartmentState.STA)
                worker.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEvent(False)
        jobs.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         If answerTimer IsNot Nothing Then answerTimer.Dispose()
                         answerTimer = Nothing
                         answers.Clear()
                         For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                             form.Dispose()
                         Next
                         My.Forms.MainForm = Nothing
                         done.Set()
                     End Try
                 End Sub)
        If Not done.WaitOne(60000) Then Throw New TimeoutException("The test did not end within a minute; a dialog may be waiting.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' A clean option file holding the given options (ShowWarning "No" unless given), the host
    ''' stand-in's install path in the registry, then MainForm shown and loaded.
    ''' </summary>
    Function Start(ByVal ParamArray options() As String) As MainForm
        Settings.DelSetting()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\AWSoftware\EAC", "InstallPath", IO.Path.Combine(Stubs, "host") & "/")
        If Not options.Contains("ShowWarning") Then Settings.SetSetting(Settings.settingKey.ShowWarning, "No")
        For i As Integer = 0 To options.Length - 1 Step 2
            Settings.SetSetting(CType([Enum].Parse(GetType(Settings.settingKey), options(i)), Settings.settingKey), options(i + 1))
        Next
        My.Forms.MainForm.Show()
        Application.DoEvents()
        Return My.Forms.MainForm
    End Function

    ''' <summary>
    ''' Writes lines to a new temporary file and returns its name.
    ''' </summary>
    Function MakeFile(ByVal ParamArray lines() As String) As String
        Dim fileName As String = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(fileName, lines)
        Return fileName
    End Function

    ''' <summary>
    ''' Calls a non-public member of the control, as its handler or the system does.
    ''' </summary>
    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Types a message number into "Message number".
    ''' </summary>
    Sub GoToMessage(ByVal form As MainForm, ByVal number As String)
        form.MsgNrTextBox.Text = number
        CallPrivate(form.MsgNrTextBox, "OnKeyUp", New KeyEventArgs(Keys.D0))
    End Sub

    ''' <summary>
    ''' Queues a handler for the next modal dialog; a timer hands it the dialog when it shows.
    ''' </summary>
    Sub OnDialog(ByVal handler As Action(Of Form))
        answers.Enqueue(handler)
        If answerTimer Is Nothing Then
            answerTimer = New Timer With {.Interval = 100}
            AddHandler answerTimer.Tick, Sub()
                                             Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(form) form.Modal And form.Visible)
                                             If dialog IsNot Nothing And answers.Count > 0 Then answers.Dequeue()(dialog)
                                         End Sub
            answerTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog: a file dialog gets fileName, a box gets result.
    ''' </summary>
    Sub Answer(ByVal result As DialogResult, Optional ByVal fileName As String = Nothing)
        OnDialog(Sub(dialog)
                     If fileName Is Nothing Then
                         dialog.DialogResult = result
                     Else
                         FileNameBox(dialog).Text = fileName
                         dialog.AcceptButton.PerformClick()
                     End If
                 End Sub)
    End Sub

    Function FileNameBox(ByVal dialog As Form) As ComboBox
        Return dialog.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown)
    End Function

    ReadOnly Property Pending As Integer
        Get
            Return answers.Count
        End Get
    End Property

End Module
