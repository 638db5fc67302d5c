' Hosts a WinSkin control that fills the form, and forwards each public action of the form to the
' same-named method on that instance without changing it. On load the skin is added and docked,
' its T, LT and RP regions are collapsed to zero, and the pluck flag is passed on, so pluck must
' be set before the form loads. Settings record the maximised state on closing and hold the
' history lists. CHECKUPDATE runs a one-time update check on a background worker.
Imports System.ComponentModel
Imports DevExpress

Public Class Win
    Dim i As New WinSkin
    Public Incog As Boolean = True
    Public pluck As Boolean = False
    Public StartupPath As String = Application.StartupPath
    Public CommandLine As String

    Public Function hist()
        i.hist()
    End Function
    Public Function histclear()
        My.Settings.HistoryLog.Clear()
        My.Settings.HDate.Clear()
        My.Settings.Save()
    End Function
    Private Sub Win_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Maximized Then
            My.Settings.Maximised = True
        Else
            My.Settings.Maximised = False
        End If

    End Sub
    Public Function minim()
        i.minim()
    End Function
    Public Function oplink()
        i.oplink()
    End Function
    Public Function nextab()
        i.NextTab()
    End Function
    Public Function snap()
        i.snap()
    End Function
    Public Function prevtab()
        i.prevtab()
    End Function
    Public Function plucktab()
        i.plucktab()
    End Function
    Public Function Back()
        i.Back()
    End Function
    Public Function Viewsource()
        i.ViewSource()
    End Function
    Public Function Reload()
        i.reload()
    End Function
    Public Function Forward()
        i.Forward()
    End Function
    Public Function Copy()
        i.Copy()
    End Function
    Public Function save()
        i.Save()
    End Function
    Public Function Paste()
        i.Paste()
    End Function
    Public Function Print()
        i.Print()
    End Function
    Public Function Askrita()
        i.ParseRitaCommand()
    End Function
    Public Function CHECKUPDATE()
        ' RunWorkerAsync throws InvalidOperationException while the worker is still busy, so this
        ' check stops a second start, and the Try swallows any other failure to start.
        If BackgroundWorker1.IsBusy <> True Then
            ' Start the asynchronous operation.
            Try
                BackgroundWorker1.RunWorkerAsync()
            Catch ex As Exception
            End Try
        End If
    End Function
    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Controls.Add(i)
        i.Dock = DockStyle.Fill

        i.T.Height = 0
        i.LT.Width = 0
        i.RP.Width = 0

        ' The flag is copied only when True, so otherwise WinSkin keeps its own value.
        If pluck = True Then
            i.pluck = True
        End If

    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If My.Settings.checkupdate = True Then
            ' The flag is cleared and saved before the check runs, so the check happens at most
            ' once even if it fails.
            My.Settings.checkupdate = False
            My.Settings.Save()
            Dim Myurl As String = "https://updates.example/share/latest?dl=0"
            Dim AutoUpdate1 As New AutoUpdate.AutoUpdate
            If AutoUpdate1.AutoUpdate(CommandLine, Myurl) Then
                Exit Sub
            End If
        End If
    End Sub

    Private Sub Win_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' In VB, = treats Nothing as an empty string, so an empty title also gets the default
        ' name.
        If Me.Text = Nothing Then
            Me.Text = "Cyvinix"
        End If
    End Sub
End Class
