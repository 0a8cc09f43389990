Imports System.Windows.Forms.Cursor
Public Class frmLogin
    Dim m_bCloseButton As Boolean = True                        '사용자 탈퇴.

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.RememberMe = True Then                   '만약 리멤버미 체크하였다면(처음에는 false 값을 가지고 있다.)
            txtUser.Text = My.Settings.UserName                 '마지막 사용자 id 네임을 로그인 화면에 출력
            CheckBox1.Checked = My.Settings.RememberMe          '리멤버미 체크된 상태로 출력
            txtUser.Visible = True
            txtPwd.Visible = True
            Cursor.Show()                                       'cursor.hide 하였기 때문에 다시 활성화 해야 한다.
        Else
            txtUser.Visible = False
            txtPwd.Visible = False
        End If
    End Sub

    Private Sub panUser_Click(sender As Object, e As EventArgs) Handles panUser.Click
        txtUser.Visible = True
        txtUser.Focus()
    End Sub

    Private Sub panPwd_Click(sender As Object, e As EventArgs) Handles panPwd.Click
        txtPwd.Visible = True
        txtPwd.Focus()
    End Sub

    Private Sub txtUser_KeyDown(sender As Object, e As KeyEventArgs) Handles txtUser.KeyDown       'KeyEventArgs => Key 이벤트와 관련된 아규먼트를 가지고 있어야 한다.
        If e.KeyCode = Keys.Enter Then                                      'KeyCode 속성을 통하여 누른 키의 값을 알 수 있다.
            e.SuppressKeyPress = True
            txtPwd.Visible = True                                           'txtPwd비활성화로 글씨 잔상을 없애준다.
            txtPwd.Focus()
        End If
    End Sub

    Private Sub txtPwd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPwd.KeyDown
        If e.KeyCode = Keys.Enter Then
            panLogin.Focus()                                                '리멤버미 체크를 해도 focus되지않으면 체크에 반응하지않기때문
        End If
    End Sub

    Private Sub panLogin_Click(sender As Object, e As EventArgs) Handles panLogin.Click
        m_bCloseButton = False
        My.Settings.RememberMe = CheckBox1.Checked                  '사용자 아이디 기억
        My.Settings.UserName = txtUser.Text

        Try
            Dim oDB = New CDB(GetConnectionString())
            Dim dt As DataTable = oDB.GetDataTable("select * from tblUser where noteUser = '" & txtUser.Text.Replace("'", "''") & "'")       'sql 쿼리 작성 특정 아이디에 대한 tbluser에서 정보 가져온다.
            If dt.Rows.Count > 0 AndAlso txtPwd.Text = Trim(dt.Rows(0)("notePwd")) Then           '테이블의 비밀번호 비교
                g_userName = Trim(txtUser.Text)                         'userName공유 변수에 저장
                If IsDBNull(dt.Rows(0)("lastDB")) = False Then
                    g_bIsLastDB = True
                    g_strNoteGroup = Trim(dt.Rows(0)("lastDB"))
                Else
                    g_bIsLastDB = False
                End If
                Me.Close()
            Else
                MsgBox("사용자명 또는 패스워드가 틀렸습니다.")
                txtUser.Focus()
                m_bCloseButton = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)                                          'DB 연결이나 쿼리 오류는 그대로 보여준다.
            txtUser.Focus()
            m_bCloseButton = True
        End Try
    End Sub

    Private Sub panLogin_Enter(sender As Object, e As EventArgs) Handles panLogin.Enter
        m_bCloseButton = False
        My.Settings.RememberMe = CheckBox1.Checked                  '사용자 아이디 기억
        My.Settings.UserName = txtUser.Text

        Try
            Dim oDB = New CDB(GetConnectionString())
            Dim dt As DataTable = oDB.GetDataTable("select * from tblUser where noteUser = '" & txtUser.Text.Replace("'", "''") & "'")       'sql 쿼리 작성 특정 아이디에 대한 tbluser에서 정보 가져온다.
            If dt.Rows.Count > 0 AndAlso txtPwd.Text = Trim(dt.Rows(0)("notePwd")) Then           '테이블의 비밀번호 비교
                g_userName = Trim(txtUser.Text)                         'userName공유 변수에 저장
                If IsDBNull(dt.Rows(0)("lastDB")) = False Then
                    g_bIsLastDB = True
                    g_strNoteGroup = Trim(dt.Rows(0)("lastDB"))
                Else
                    g_bIsLastDB = False
                End If
                Me.Close()
            Else
                MsgBox("사용자명 또는 패스워드가 틀렸습니다.")
                txtUser.Focus()
                m_bCloseButton = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)                                          'DB 연결이나 쿼리 오류는 그대로 보여준다.
            txtUser.Focus()
            m_bCloseButton = True
        End Try
    End Sub


    Private Sub frmLogin_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If m_bCloseButton = True Then
            m_bCloseButton = False                              'Application.Exit가 이 창을 다시 닫을 때 또 부르지 않도록.
            Application.Exit()
        End If
    End Sub

    Private Sub picClose_Click(sender As Object, e As EventArgs) Handles picClose.Click
        Application.Exit()
    End Sub
End Class
