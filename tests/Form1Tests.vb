''' <summary>
''' The program's jobs, through Form1 as the program builds it. Every run keeps its registry, HKLM
''' and HKCU, in a fresh folder and finds stubs/shutdown first on PATH: all are set here, before
''' this process first uses the registry, so no test can reach the system's or the user's registry
''' or the reboot command. Mono reads HOME only at its start, so HKCU's folder is set in its
''' registry's KeyHandler.
''' </summary>
Public Class Form1Tests

  Const KeyName As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\GRE_Initialize"
  Const ValueName As String = "DisableFontBootCache"
  Shared ReadOnly RunFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
  Shared ReadOnly RegistryFolder As String = Path.Combine(RunFolder, "registry")
  Shared ReadOnly ShutdownLog As String = Path.Combine(RunFolder, "shutdown.log")

  Shared Sub New()
    Dim stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
    If Not File.Exists(Path.Combine(stubs, "shutdown")) Then Throw New FileNotFoundException("stubs/shutdown is missing", stubs)
    Directory.CreateDirectory(RegistryFolder)
    Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", RegistryFolder)
    GetType(Registry).Assembly.GetType("Microsoft.Win32.KeyHandler").GetField("user_store", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, Path.Combine(RunFolder, "user"))
    Environment.SetEnvironmentVariable("SHUTDOWN_STUB_LOG", ShutdownLog)
    Environment.SetEnvironmentVariable("PATH", stubs & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
  End Sub

  <Fact>
  Sub StartOpensForm1AndClosingItEndsTheProgram()
    Dim mainForm As Form = Nothing
    Dim ticks As Integer = 0
    Using timer As New Timer With {.Interval = 100}
      AddHandler timer.Tick, Sub()
                               ticks += 1
                               If mainForm Is Nothing AndAlso Application.OpenForms.Count > 0 Then
                                 mainForm = Application.OpenForms(0)
                                 mainForm.Close()
                               ElseIf ticks > 50 Then
                                 Application.ExitThread() 'the program did not end by itself
                               End If
                             End Sub
      timer.Start()
      GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Using
    Assert.IsType(Of Form1)(mainForm)
    Assert.True(ticks <= 50, "closing the main form did not end the program")
  End Sub

  <Fact>
  Sub AdministratorHidesTheWarningAndMovesTheRestUp()
    Assert.True(New WindowsPrincipal(WindowsIdentity.GetCurrent()).IsInRole(WindowsBuiltInRole.Administrator), "the tests run as root")
    Dim moved As String() = {"L1", "L2", "L3", "L4", "B1", "MP_ShowInfo"}
    Using form As New Form1
      Dim tops As Integer() = moved.Select(Function(name) form.Controls(name).Top - 155).ToArray()
      Dim height As Integer = form.Height
      form.Show()
      Assert.False(form.Controls("AdminLabel").Visible)
      Assert.False(form.Controls("AdminPicture").Visible)
      Assert.Equal(tops, moved.Select(Function(name) form.Controls(name).Top).ToArray())
      Assert.Equal(height - 155, form.Height)
    End Using
  End Sub

  <Fact>
  Sub StatusFollowsTheRegistryValue()
    DeleteKey()
    Using form As Form1 = ShowForm1()
      AssertStatus(form, "ENABLED", Color.Black, "    Disable Font Cache")
    End Using
    Registry.SetValue(KeyName, ValueName, 1)
    Registry.CurrentUser.SetValue("ZalvavanDiaryV2", "") 'a user's value that has nothing to do with the cache
    Using form As Form1 = ShowForm1()
      AssertStatus(form, "DISABLED (REQUIRED)", Color.Green, "    Enable Font Cache")
    End Using
  End Sub

  <Fact>
  Sub ToggleWritesTheValueAndYesRebootsThroughTheStandIn()
    DeleteKey()
    Using form As Form1 = ShowForm1()
      Dim b1 As Button = CType(form.Controls("B1"), Button)
      Assert.Equal({"Reboot Required"}, Answer("No", AddressOf b1.PerformClick))
      Assert.Equal(1, Registry.GetValue(KeyName, ValueName, Nothing))
      AssertStatus(form, "DISABLED (REQUIRED)", Color.Green, "    Enable Font Cache")
      Assert.False(Threading.SpinWait.SpinUntil(Function() File.Exists(ShutdownLog), 2000), "No ran the reboot")

      Assert.Equal({"Reboot Required"}, Answer("Yes", AddressOf b1.PerformClick))
      Assert.Equal(0, Registry.GetValue(KeyName, ValueName, Nothing))
      AssertStatus(form, "ENABLED", Color.Black, "    Disable Font Cache")
    End Using
    Threading.SpinWait.SpinUntil(Function() File.Exists(ShutdownLog), 10000)
    Assert.Equal({"-r -t 00"}, File.ReadAllLines(ShutdownLog))
  End Sub

  <Fact>
  Sub FailedWriteShowsProgramErrorAndKeepsTheStatus()
    DeleteKey()
    'a plain file where the key's folder would have to be created
    Dim keyFolder As String = Path.Combine(RegistryFolder, "LocalMachine", "software", "microsoft", "windows nt", "currentversion", "gre_initialize")
    Directory.CreateDirectory(Path.GetDirectoryName(keyFolder))
    File.WriteAllText(keyFolder, "")
    Try
      Using form As Form1 = ShowForm1()
        Assert.Equal({"Program Error"}, Answer("OK", AddressOf CType(form.Controls("B1"), Button).PerformClick))
        AssertStatus(form, "ENABLED", Color.Black, "    Disable Font Cache")
      End Using
    Finally
      File.Delete(keyFolder)
    End Try
  End Sub

  <Fact>
  Sub InfoIconRevealsTheExplanation()
    Using form As Form1 = ShowForm1()
      Dim icon As Control = form.Controls("MP_ShowInfo")
      Assert.Equal(Cursors.Hand, icon.Cursor)
      Dim height As Integer = form.Height
      GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(icon, {EventArgs.Empty})
      Assert.Equal(height + 194, form.Height)
      Assert.False(icon.Visible)
      Assert.True(form.Controls("L2").Bottom <= form.ClientSize.Height, "L1 and L2 are not revealed")
    End Using
  End Sub

  Private Shared Function ShowForm1() As Form1
    Dim form As New Form1
    form.Show()
    Return form
  End Function

  Private Shared Sub DeleteKey()
    Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Microsoft\Windows NT\CurrentVersion\GRE_Initialize", False)
  End Sub

  Private Shared Sub AssertStatus(form As Form1, status As String, color As Color, buttonText As String)
    Assert.Equal(status, form.Controls("L4").Text)
    Assert.Equal(color, form.Controls("L4").ForeColor)
    Assert.Equal(buttonText, form.Controls("B1").Text)
  End Sub

  ''' <summary>
  ''' Runs the action, pressing the button with the given text on each message box it shows (from a
  ''' timer started before, since a box's modal loop keeps timers running), or the first button where
  ''' none has that text; returns the boxes' titles.
  ''' </summary>
  Private Shared Function Answer(button As String, action As Action) As String()
    Dim titles As New List(Of String)
    Using timer As New Timer With {.Interval = 100}
      AddHandler timer.Tick, Sub()
                               Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) TypeOf f IsNot Form1)
                               If box Is Nothing Then Return
                               titles.Add(box.Text)
                               Dim buttons As Button() = box.Controls.OfType(Of Button)().ToArray()
                               Dim pressed As Button = If(buttons.FirstOrDefault(Function(b) b.Text = button), buttons(0))
                               pressed.PerformClick()
                             End Sub
      timer.Start()
      action()
    End Using
    Return titles.ToArray()
  End Function

End Class
