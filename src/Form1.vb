' Shows whether the Windows font boot cache is on by reading DisableFontBootCache under the
' GRE_Initialize key in HKEY_LOCAL_MACHINE, and lets the user flip it. On load it checks for the
' Administrator role and, if present, hides the warning and moves the controls below it up. The
' text of L4 is the shared state: load sets it, and the button handler picks which value to write
' by comparing that text. After a write it offers an immediate restart.
Imports System.Security.Principal

Public Class Form1

  Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
    Dim principal As New WindowsPrincipal(identity)
    Dim isElevated As Boolean = principal.IsInRole(WindowsBuiltInRole.Administrator)

    If Not isElevated Then
      MsgBox("Sorry, but you do no seem to have run this program with administrator privaleges! It is recommended that you exit and then re-run this way to ensure correct operation!", MsgBoxStyle.Exclamation, "Program Not Running As Administrator")
    Else

      'remove admin warning
      AdminLabel.Visible = False
      AdminPicture.Visible = False
      'shuffle all others up to fill in the space
      L1.Top = L1.Top - 155
      L2.Top = L2.Top - 155
      L3.Top = L3.Top - 155
      L4.Top = L4.Top - 155
      B1.Top = B1.Top - 155
      MP_ShowInfo.Top = MP_ShowInfo.Top - 155

      ' The form shrinks by the same 155 pixels the controls moved, so no empty band is left where
      ' the warning was.
      Me.Height = Me.Height - 155

    End If

    MP_ShowInfo.Cursor = Cursors.Hand

    'check current registry key value (if it's not there, it has never been set, so most probably enabled by default!)
    If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\GRE_Initialize", "DisableFontBootCache", 0) = 0 Then
      ' A missing value returns the default 0, so it counts as enabled; any nonzero value counts
      ' as disabled.
      L4.Text = "ENABLED"
      L4.ForeColor = Color.Black
      B1.Text = "    Disable Font Cache"
    Else
      L4.Text = "DISABLED (REQUIRED)"
      L4.ForeColor = Color.Green
      B1.Text = "    Enable Font Cache"

    End If
  End Sub

  Private Sub MP_ShowInfo_Click(sender As Object, e As EventArgs) Handles MP_ShowInfo.Click
    'show info about what this does
    Me.Height = Me.Height + 194
    ' The form grows by 194 pixels to reveal the info area, and the link is hidden so a second
    ' click cannot grow it again.
    MP_ShowInfo.Visible = False
  End Sub

  Private Sub B1_Click(sender As Object, e As EventArgs) Handles B1.Click
    'toggle between disabled and enabled state.
    On Error GoTo ErrorHandler

    ' This must match the exact text set on load, or every click would take the disable branch.
    If L4.Text = "DISABLED (REQUIRED)" Then
      'currently disabled, re-enable
      My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\GRE_Initialize", "DisableFontBootCache", 0)
      L4.Text = "ENABLED"
      L4.ForeColor = Color.Black
      B1.Text = "    Disable Font Cache"
    Else
      'Set the registry key
      My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\GRE_Initialize", "DisableFontBootCache", 1)
      L4.Text = "DISABLED (REQUIRED)"
      L4.ForeColor = Color.Green
      B1.Text = "    Enable Font Cache"
    End If

    'ask reboot
    If MsgBox("The registry has been updated as requested. A reboot is now required for this change to become actibe. Do you wish to reboot the PC now?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Reboot Required") = vbYes Then
      ' "-r -t 00" asks for a restart with zero delay.
      System.Diagnostics.Process.Start("shutdown", "-r -t 00")
    End If
    ' Without this the success path would fall through into the error message.
    Exit Sub
ErrorHandler:
    MsgBox("An error occured while trying to update the registry! This may be down to permission or not running the program as administrator!", MsgBoxStyle.Critical, "Program Error")
  End Sub


End Class
