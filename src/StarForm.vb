''' <summary>
''' Startup form that quits if another instance is running, otherwise opens Form1 or setup depending
''' on which programs are installed, then hides itself.
''' </summary>
Public Class StarForm

    Private Sub StarForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Dir returns an empty string for absent paths, so finding either executable opens Form1.
        If Dir(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\HaoIE\HaoIE.exe") <> "" Or Dir(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\PPLive\PPTV\PPLive.exe") <> "" Then
            Form1.Show()
            Me.Hide()
        Else
            setup.Show()
            Me.Hide()
        End If
    End Sub

    Private Sub StarForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' More than one same-named process means another copy is already running.
        If Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).Length > 1 Then
            End
        End If

    End Sub
End Class
