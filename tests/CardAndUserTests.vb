Imports System.IO
Imports System.Reflection
Imports Xunit
Imports Program = EntryPoint

''' <summary>
''' The users and cards screen (CardAndUser), opened from the main menu on a working database made
''' with newDbUser, writing and reading cards through the simulated reader.
''' </summary>
Public Class CardAndUserTests : Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "cau" & Guid.NewGuid().ToString("N"))
    Private ReadOnly oldDirectory As String = Environment.CurrentDirectory
    Private ReadOnly oldHid As String = Environment.GetEnvironmentVariable("HIDDLL_DIR")
    Private ReadOnly messages As New List(Of String)
    Private WithEvents closer As New Timer With {.Interval = 100}
    Private answer As DialogResult = DialogResult.Yes
    Private main As Program.EntryPoint
    Private form As Program.CardAndUser

    Public Sub New()
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        Environment.SetEnvironmentVariable("HIDDLL_DIR", folder)
        closer.Start()
        ' The working database is made and stored, then opened by the next start.
        main = New Program.EntryPoint
        main.Show()
        Application.DoEvents()
        Program.ShareData.dbGestione.newDbUser(Path.Combine(folder, "work.sdf"))
        Program.ShareData.dbGestione.setUserDbPath(Path.Combine(folder, "work.sdf"))
        finish()
        messages.Clear()
        main = New Program.EntryPoint
        main.Show()
        Application.DoEvents()
        main.MenuCardAndUser.PerformClick()
        form = Program.ShareForms.CardAndUser(False)
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        finish()
        closer.Stop()
        Program.ShareData.dbGestione.closeAllDbConnection()
        Environment.CurrentDirectory = oldDirectory
        Environment.SetEnvironmentVariable("HIDDLL_DIR", oldHid)
        Directory.Delete(folder, True)
    End Sub

    Private Sub finish()
        For Each f As Form In Program.ShareForms.forms
            If f IsNot Nothing Then f.Dispose()
        Next
        main.Close()
        main.Dispose()
        Array.Clear(Program.ShareForms.forms, 0, Program.ShareForms.forms.Length)
    End Sub

    ''' <summary>Answers the message boxes (Yes, or OK), keeping their captions.</summary>
    Private Sub closer_Tick(sender As Object, e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                messages.Add(f.Text)
                Dim b = f.Controls.OfType(Of Button).FirstOrDefault(Function(x) x.DialogResult = answer)
                If b Is Nothing Then f.Close() Else b.PerformClick()
            End If
        Next
    End Sub

    ''' <summary>A click as the user makes it: the control's own OnClick raises its Click.</summary>
    Private Shared Sub click(target As Object)
        target.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    Private Shared Sub key(box As Control, k As Keys)
        box.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, New Object() {New KeyEventArgs(k)})
        Application.DoEvents()
    End Sub

    Private Shared Function query(sql As String) As DataTable
        Return Program.ShareData.dbGestione._userDB.executeQuery(sql, "t").Tables(0)
    End Function

    ''' <summary>A new user typed in and saved, the city chosen from the ListCountry lookup.</summary>
    Private Function newUser(surname As String, name As String) As String
        click(form.NewUser)
        form.cf.Text = "RSSMRA80B01H501X"
        form.surname.Text = surname
        form.namee.Text = name
        form.Man.Checked = True
        form.birthday.Text = "01/02/1980"
        form.city.Text = "Roma"
        key(form.city, Keys.Enter)
        click(form.SaveUser)
        Return query(String.Format("select Id from UserList where Surname = '{0}'", surname)).Rows(0)(0)
    End Function

    <Fact>
    Public Sub AUserIsSavedAndFoundAgain()
        Dim id As String = newUser("Rossi", "Mario")
        Dim row As DataRow = query("select * from UserList").Rows(0)
        Assert.Equal("Mario", row("Name"))
        Assert.Equal("058091", row("IdCountry"))
        Assert.Equal(32, id.Length)
        ' Search by surname: the one match is shown with its city.
        click(form.TrashUser)
        click(form.SearchUser)
        form.surname.Text = "Ros"
        Application.DoEvents()
        Assert.Equal("Mario", form.namee.Text)
        Assert.Equal("Roma", form.city.Text)
        Assert.Equal("RM", form.province.Text)
        Assert.Equal(id, form.User_List.CurrentRow.Cells("Id").Value)
        Assert.Empty(messages)
    End Sub
End Class
