Imports System.IO
Imports Program = EntryPoint

''' <summary>
''' What the tests that start the program share: a fresh folder, current folder and folder of the
''' simulated reader (HIDDLL_DIR); the message boxes closed (or answered) keeping their captions;
''' the main window EntryPoint started and finished as when the program runs and ends.
''' </summary>
Public MustInherit Class ProgramStart : Implements IDisposable

    Protected ReadOnly folder As String
    Private ReadOnly oldDirectory As String = Environment.CurrentDirectory
    Private ReadOnly oldHid As String = Environment.GetEnvironmentVariable("HIDDLL_DIR")
    Protected ReadOnly messages As New List(Of String)
    ''' <summary>The texts of those message boxes.</summary>
    Protected ReadOnly texts As New List(Of String)
    ''' <summary>The button the next message boxes get; with none, the box is closed.</summary>
    Protected answer As String
    Private WithEvents closer As New Timer
    Protected main As Program.EntryPoint

    ''' <param name="prefix">start of the folder's name</param>
    ''' <param name="interval">how often (ms) the message boxes are looked for</param>
    Protected Sub New(prefix As String, Optional interval As Integer = 200)
        folder = Path.Combine(Path.GetTempPath(), prefix & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' dbFile.sdf is a relative name: the program restores it in the current folder.
        Environment.CurrentDirectory = folder
        Environment.SetEnvironmentVariable("HIDDLL_DIR", folder)
        closer.Interval = interval
        closer.Start()
    End Sub

    ''' <summary>Ends the start still open, even after a failed assertion, then puts all back.</summary>
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        closer.Stop()
        If main IsNot Nothing Then finish()
        Environment.CurrentDirectory = oldDirectory
        Environment.SetEnvironmentVariable("HIDDLL_DIR", oldHid)
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>The program's start: its main window shown.</summary>
    Protected Overridable Function start() As Program.EntryPoint
        main = New Program.EntryPoint
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' The program's end: the reader watch off and the reader closed, so that they reach no later
    ''' start; the main window disposed, the databases closed.
    ''' </summary>
    Protected Overridable Sub finish()
        Program.ShareData.h680P.disableHandler()
        Program.ShareData.h680P.closeConnection()
        main.Close()
        main.Dispose()
        main = Nothing
        Array.Clear(Program.ShareForms.forms, 0, Program.ShareForms.forms.Length)
        Program.ShareData.dbGestione.closeAllDbConnection()
    End Sub

    ''' <summary>Closes or answers the message boxes, keeping their captions; other forms go to otherForm.</summary>
    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                messages.Add(f.Text)
                texts.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                Dim b As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.Text = answer)
                If b IsNot Nothing Then b.PerformClick() Else f.Close()
            Else
                otherForm(f)
            End If
        Next
    End Sub

    ''' <summary>A form open beside the message boxes: left as it is unless a class answers it.</summary>
    Protected Overridable Sub otherForm(f As Form)
    End Sub
End Class
