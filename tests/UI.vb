Imports System.Reflection

''' <summary>
''' Runs each test on one long-lived thread, as the program runs its forms, with a fresh option
''' file and MainForm's default instance created and loaded as My.Application does it.
''' </summary>
Module UI

    Private ReadOnly jobs As New Concurrent.BlockingCollection(Of Action)
    Private worker As Threading.Thread

    Public ReadOnly Property Stubs As String
        Get
            Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until IO.Directory.Exists(IO.Path.Combine(folder, "stubs", "host"))
                folder = IO.Path.GetDirectoryName(folder.TrimEnd("/"c))
            Loop
            Return IO.Path.Combine(folder, "stubs")
        End Get
    End Property

    Private serverAddress As String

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

    Sub Run(ByVal body As Action)
        SyncLock jobs
            If worker Is Nothing Then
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
    ''' Calls a private member of the form, as its handler does.
    ''' </summary>
    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>
    ''' Answers the next modal dialog from a timer: a file dialog gets fileName, a box gets result.
    ''' </summary>
    Sub Answer(ByVal result As DialogResult, Optional ByVal fileName As String = Nothing)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If form.Modal Then
                                           timer.Stop()
                                           If fileName Is Nothing Then
                                               form.DialogResult = result
                                           Else
                                               form.Controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                               form.AcceptButton.PerformClick()
                                           End If
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

End Module
