Imports System.Reflection
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'The login window's jobs, driven through frmLogin's own handlers against the MariaDB of the README.
Public Class LoginTests
    Implements IDisposable

    Private Const Refusal As String = "사용자명 또는 패스워드가 틀렸습니다."
    Private Const Quoted As String = "o'neil"
    Private Const DeleteOwnRows As String = "DELETE FROM tblUser WHERE noteUser IN ('kim', 'lee', @quoted)"
    ''' <summary>
    ''' Every window a test opens or shows is added here so that Dispose can release it after the
    ''' test.
    ''' </summary>
    Private ReadOnly forms As New List(Of Form)

    'Drives the window as a user does: a click raises Click, a key raises KeyDown.
    Private Class UserInput
        Inherits Control
        ''' <summary>
        ''' InvokeOnClick is protected on Control, which is why this helper inherits Control;
        ''' DoEvents lets the focus and visibility changes from the click be processed before the
        ''' test looks at them.
        ''' </summary>
        Public Sub ClickOn(target As Control)
            InvokeOnClick(target, EventArgs.Empty)
            Application.DoEvents()
        End Sub
        Public Function Press(target As Control, key As Keys) As KeyEventArgs
            Dim e As New KeyEventArgs(key)
            ' OnKeyDown is protected, so it is reached by reflection; the same KeyEventArgs is
            ' returned so a test can check whether the handler set SuppressKeyPress.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {e})
            Application.DoEvents()
            Return e
        End Function
    End Class

    'Inherits the program's start to call OnCreateMainForm as My.Application does.
    Private Class Start
        Inherits My.MyApplication
        Public Function MainFormCreated() As Form
            ' OnCreateMainForm sets MainForm to the project's startup form, which the first test
            ' then expects to be a frmLogin.
            OnCreateMainForm()
            Return MainForm
        End Function
    End Class

    'frmLogin that stops, and records, a FormClosing raised while its last one still runs: under Mono,
    'Application.Exit raises FormClosing again, and a handler that calls it each time overflows the stack.
    Private Class GuardedLogin
        Inherits frmLogin
        Public closedAgain As Boolean
        Private depth As Integer
        ''' <summary>
        ''' depth counts nested FormClosing calls: the first and one nested call reach frmLogin's
        ''' handler, and a third nested one is swallowed and flagged, so a handler that keeps
        ''' raising FormClosing stops there instead of overflowing the stack.
        ''' </summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            depth += 1
            If depth <= 2 Then MyBase.OnFormClosing(e) Else closedAgain = True
            depth -= 1
        End Sub
    End Class

    Private ReadOnly user As New UserInput

    ''' <summary>
    ''' xUnit builds a new instance for each test, so the session globals and saved settings start
    ''' empty every time; deleting before inserting means a run that stopped before Dispose leaves
    ''' no duplicates. Only kim's third column is 'X', which becomes g_strNoteGroup and sets
    ''' g_bIsLastDB.
    ''' </summary>
    Public Sub New()
        g_userName = Nothing
        g_strNoteGroup = Nothing
        g_bIsLastDB = False
        My.Settings.RememberMe = False
        My.Settings.UserName = ""
        Execute(DeleteOwnRows)
        Execute("INSERT INTO tblUser VALUES ('kim', 'secret', 'X'), ('lee', 'secret', NULL), (@quoted, 'secret', NULL)")
    End Sub

    ''' <summary>
    ''' Runs after each test: the windows are closed first, then the inserted users are removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In forms
            form.Dispose()
        Next
        Execute(DeleteOwnRows)
    End Sub

    'Test rows go in as root through MariaDB's socket; the program reads them as noteuser.
    Private Shared Sub Execute(sql As String)
        Using conn As New MySqlConnection("Server=/run/mysqld/mysqld.sock;Protocol=Unix;User=root;DataBase=E_NoteDB")
            conn.Open()
            Using cmd As New MySqlCommand(sql, conn)
                ' @quoted is added to every statement, so both DeleteOwnRows and the insert can
                ' bind the apostrophe name without writing it into the SQL text.
                cmd.Parameters.AddWithValue("@quoted", Quoted)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Takes a prebuilt window (the startup form or a GuardedLogin) or makes a plain frmLogin, and
    ''' registers it for disposal.
    ''' </summary>
    Private Function Open(Optional form As frmLogin = Nothing) As frmLogin
        form = If(form, New frmLogin)
        forms.Add(form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    'Types a user and password, then logs in by the Login area or by Enter; returns the message shown, if any.
    Private Function LogIn(form As frmLogin, name As String, password As String, Optional byEnter As Boolean = False) As String
        Dim shown As String = Nothing
        ' A refusal opens a modal message box whose own message loop blocks the click; this timer
        ' ticks inside that loop every 200 ms, reads the box's private msgbox_text and closes it,
        ' so LogIn can return. If no box opens, shown stays Nothing.
        Dim dismiss As New Timer With {.Interval = 200}
        AddHandler dismiss.Tick, Sub()
                                     For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                                         shown = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box)
                                         box.Close()
                                     Next
                                 End Sub
        dismiss.Start()
        ' The text boxes start hidden, so each area is clicked first to reveal its box before text
        ' is typed.
        user.ClickOn(form.panUser)
        form.txtUser.Text = name
        user.ClickOn(form.panPwd)
        form.txtPwd.Text = password
        If byEnter Then user.Press(form.txtPwd, Keys.Enter) Else user.ClickOn(form.panLogin)
        ' Disposing the timer here keeps it from closing a box raised later by another step.
        dismiss.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub StartOpensTheLoginWindowAndEnterMovesToThePassword()
        Dim start As New Start
        Dim form = Open(start.MainFormCreated())
        Assert.IsType(Of frmLogin)(form)
        Assert.True(start.SaveMySettingsOnExit)
        Assert.Equal(FormBorderStyle.None, form.FormBorderStyle)
        Assert.Equal(New Size(374, 353), form.BackgroundImage.Size)
        Assert.Equal(New Size(16, 16), form.picClose.BackgroundImage.Size)
        Assert.False(form.txtUser.Visible Or form.txtPwd.Visible)

        user.ClickOn(form.panUser)
        Assert.True(form.txtUser.Visible And form.txtUser.Focused)
        ' Enter in the user box is consumed and moves focus to the password box.
        Assert.True(user.Press(form.txtUser, Keys.Enter).SuppressKeyPress)
        Assert.True(form.txtPwd.Visible And form.txtPwd.Focused)
    End Sub

    <Fact>
    Public Sub LoginAreaSetsTheSessionAndClosesTheWindow()
        Dim form = Open()
        Assert.Null(LogIn(form, "kim", "secret"))
        Assert.False(form.Visible)
        Assert.Equal("kim", g_userName)
        Assert.True(g_bIsLastDB)
        Assert.Equal("X", g_strNoteGroup)

        Assert.Null(LogIn(Open(), "lee", "secret"))
        Assert.Equal("lee", g_userName)
        Assert.False(g_bIsLastDB)

        Assert.Null(LogIn(Open(), Quoted, "secret"))
        Assert.Equal(Quoted, g_userName)
    End Sub

    <Fact>
    Public Sub EnterInThePasswordBoxLogsIn()
        Dim form = Open()
        Assert.Null(LogIn(form, "kim", "secret", byEnter:=True))
        Assert.False(form.Visible)
        Assert.Equal("kim", g_userName)
    End Sub

    <Fact>
    Public Sub WrongPasswordOrUnknownUserIsRefused()
        ' Two kinds of failure: a wrong password for a known user, and an unknown user. Each must
        ' keep the window open, return focus to the user box and leave g_userName unset.
        For Each attempt In {({"kim", "wrong"}), ({"nobody", "secret"})}
            Dim form = Open()
            Assert.Equal(Refusal, LogIn(form, attempt(0), attempt(1)))
            Assert.True(form.Visible)
            Assert.True(form.txtUser.Focused)
            Assert.Null(g_userName)
        Next
    End Sub

    <Fact>
    Public Sub RememberMeFillsTheNextStart()
        Dim form = Open()
        ' Checking the box before logging in saves RememberMe and the name; the next window then
        ' shows the name and both boxes without any clicks.
        form.CheckBox1.Checked = True
        LogIn(form, "kim", "secret")
        Assert.True(My.Settings.RememberMe)
        Assert.Equal("kim", My.Settings.UserName)

        Dim again = Open()
        Assert.Equal("kim", again.txtUser.Text)
        Assert.True(again.CheckBox1.Checked)
        Assert.True(again.txtUser.Visible And again.txtPwd.Visible)
    End Sub

    <Fact>
    Public Sub ClosingBeforeLoginEndsTheProgram()
        ' Both the close picture and a plain Close are tried. Another window is shown first, so an
        ' empty OpenForms shows that the whole program ended, not just the login window.
        For Each quit As Action(Of frmLogin) In {Sub(f As frmLogin) user.ClickOn(f.picClose), Sub(f As frmLogin) f.Close()}
            Dim other As New Form
            forms.Add(other)
            other.Show()
            Dim form As New GuardedLogin
            quit(Open(form))
            Application.DoEvents()
            Assert.False(form.closedAgain)
            Assert.Empty(Application.OpenForms)
        Next
    End Sub

    <Fact>
    Public Sub ListItemShowsItsCaptionAndCarriesItsValue()
        ' DisplayMember is set to "Description", so the list shows "Work" while Value still holds
        ' 7.
        Dim list As New ListBox With {.DisplayMember = "Description"}
        list.Items.Add(New MyListItem("Work", 7))
        Assert.Equal("Work", list.GetItemText(list.Items(0)))
        Assert.Equal(7, CType(list.Items(0), MyListItem).Value)
    End Sub
End Class
