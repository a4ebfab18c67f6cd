''' <summary>
''' Serves as a home menu whose picture boxes act as buttons. Each box swaps to a hover image from
''' this form's own resources on mouse enter, and back to its designer image on leave. Clicks open
''' other forms, minimize, close, or launch Internet Explorer. Opening a sub-form passes this form
''' as the caller and then hides it. Closing this form in turn closes the form that created it,
''' which is held in CallingForm. On load it probes the remote vertical advert URL and shows either
''' that page or a local one in web_Ads. Every handler sends any exception to a modal
''' frmGeneralError and then ends the application.
''' </summary>
Public Class frmHome

    ''' <summary>
    ''' Declared with no type, so it is Object and the Close call in FormClosing is bound at run
    ''' time; it is set once, in the constructor.
    ''' </summary>
    Private CallingForm                                   '存储调用该窗体的前一个窗体对象

    ''' <summary>
    ''' These hold client-area coordinates of the left-button press, which MouseMove uses to keep
    ''' the cursor at the same spot on the form while dragging.
    ''' </summary>
    Private Original_X As Integer                        '存储鼠标按下的起点横坐标
    Private Original_Y As Integer                        '存储鼠标按下的起点纵坐标


    '初始化函数_调用前一个子程序
    Public Sub New(ByVal caller)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        CallingForm = caller '存储要返回到的前一个窗体  

    End Sub

    '单词搜索菜单
    Private Sub pic_Dict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_Dict.Click
        Try
            ' The new form receives this instance as its constructor argument.
            Dim frmDict As New Form1(Me)
            frmDict.Show()

            ' The form is hidden rather than closed, because Close would raise FormClosing and
            ' close CallingForm as well, while Hide keeps this instance alive for the form just
            ' opened.
            Me.Hide()
        Catch ex As Exception
            ' Once the modal error form is dismissed the whole application ends; the same recovery
            ' pattern repeats in every handler below.
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '单词搜索菜单鼠标定位
    Private Sub pic_Dict_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Dict.MouseEnter
        Try
            ' The base name must match the embedded resource name of this form's resource file.
            ' "dict_h" is a hover image stored beside the designer images.
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Dict.Image = CType(resFile.GetObject("dict_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '单词搜索菜单鼠标离开
    Private Sub pic_Dict_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Dict.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            ' "pic_Dict.Image" is the key the designer writes for the box's original image, so
            ' leaving restores the design-time look. A missing key makes GetObject return Nothing,
            ' which would leave the box blank.
            Me.pic_Dict.Image = CType(resFile.GetObject("pic_Dict.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '汉字测试菜单鼠标定位
    Private Sub pic_Quiz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Quiz.MouseEnter
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            ' This uses the same enter/leave pairing as the dictionary picture: "quiz_h" on enter,
            ' and "pic_Quiz.Image" restored on leave.
            Me.pic_Quiz.Image = CType(resFile.GetObject("quiz_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '汉字测试菜单鼠标离开
    Private Sub pic_Quiz_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Quiz.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Quiz.Image = CType(resFile.GetObject("pic_Quiz.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '风铃论坛鼠标定位事件
    Private Sub pic_Vip_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Vip.MouseEnter
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Vip.Image = CType(resFile.GetObject("vip_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '风铃论坛鼠标离开事件 
    Private Sub pic_Vip_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Vip.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Vip.Image = CType(resFile.GetObject("pic_Vip.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '我的生词本鼠标定位事件
    Private Sub pic_Word_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Word.MouseEnter
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Word.Image = CType(resFile.GetObject("word_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '我的生词本鼠标离开事件    
    Private Sub pic_Word_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Word.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Word.Image = CType(resFile.GetObject("pic_Word.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '隐藏窗体
    Private Sub pic_Min_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.Click
        Try
            ' This only minimizes the window; the form stays open and the caller chain is
            ' untouched.
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '隐藏窗体鼠标定位    
    Private Sub pic_Min_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.MouseEnter
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Min.Image = CType(resFile.GetObject("min_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '隐藏窗体鼠标离开 
    Private Sub pic_Min_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Min.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Min.Image = CType(resFile.GetObject("pic_Min.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '删除窗体
    Private Sub pic_Max_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Max.Click
        Try
            ' Whatever the control name suggests, this closes the form, which raises FormClosing
            ' below and so also closes CallingForm.
            Me.Close()
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '删除窗体鼠标定位
    Private Sub pic_Max_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Max.MouseEnter
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Max.Image = CType(resFile.GetObject("max_h"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '删除窗体鼠标离开
    Private Sub pic_Max_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Max.MouseLeave
        Try
            Dim resFile As New System.Resources.ResourceManager("dortaVia.frmHome", System.Reflection.Assembly.GetExecutingAssembly)
            Me.pic_Max.Image = CType(resFile.GetObject("pic_Max.Image"), Image)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '处理用户关闭窗体时发生的事件
    Private Sub frmHome_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing the creator means that closing the home menu also closes whatever form
            ' opened it. If that is the application's main form, the application ends.
            CallingForm.Close()
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '我的生词本
    Private Sub pic_Word_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Word.Click
        Try
            ' The word-book picture opens frmBanner, with the same show-then-hide sequence as the
            ' dictionary click.
            Dim frmWord As New frmBanner(Me)
            frmWord.Show()

            Me.Hide()
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '汉字测试
    Private Sub pic_Quiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pic_Quiz.Click
        Try
            Dim frmQz As New frmQuiz(Me)
            frmQz.Show()                                 '打开单词测试窗体

            Me.Hide()
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '窗体加载
    Private Sub frmHome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim myGb As New Global_parameters

            '判断是否联网，决定是否下载网络上最新广告
            Try
                ' The request is only a connectivity probe, and its response body is never read.
                Dim webRe As System.Net.WebRequest = System.Net.WebRequest.Create(myGb.Ad_url_vertical)
                ' GetResponse below blocks form loading until the server answers or this limit, in
                ' milliseconds, runs out.
                webRe.Timeout = 10000     '超时设置为 10 秒

                Dim resp As System.Net.WebResponse = webRe.GetResponse()
                ' Closing the response releases the connection. The browser control then fetches
                ' the page itself.
                resp.Close()
                Me.web_Ads.Navigate(myGb.Ad_url_vertical)
            Catch err As System.Net.WebException
                ' Only a WebException, timeouts included, falls back to the local page; any other
                ' exception reaches the outer handler and exits the application.
                Me.web_Ads.Navigate(myGb.Ad_local_vertical)
            End Try
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '打开风铃论坛
    Private Sub pic_Vip_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Vip.Click
        Try
            ' The executable path is wrapped in Chr(34) quotes because the Program Files folder
            ' name contains a space. The community URL follows as the command-line argument, and
            ' Shell returns without waiting for the browser.
            Dim myGb As New Global_parameters

            '打开器 IExplore, %ProgramFiles%是环境变量指向C:\Program Files\   
            Shell(Chr(34) & My.Computer.FileSystem.SpecialDirectories.ProgramFiles & _
            "\Internet Explorer\iexplore.exe" & Chr(34) & _
            "  " & myGb.Url_community, AppWinStyle.NormalFocus)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '打开风铃论坛鼠标定位显示网址设置
    Private Sub pic_Vip_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles pic_Vip.MouseHover
        Try
            Dim myGb As New Global_parameters

            ' The tooltip text is reassigned on every hover, reading the URL from a freshly
            ' created Global_parameters.
            Me.tt_Hover.SetToolTip(Me.pic_Vip, myGb.Url_community)
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '记录鼠标起点
    Private Sub frmHome_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Try
            ' Only the left button starts a drag. MouseDown on child controls is not handled here,
            ' so dragging works only from the form's own background.
            If e.Button = MouseButtons.Left Then
                Me.Original_X = e.X        '记录下鼠标按下点的坐标
                Me.Original_Y = e.Y
            End If
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

    '鼠标移动
    Private Sub frmHome_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Try
            If e.Button = MouseButtons.Left Then
                ' Example: the button is pressed at (40, 10) and the cursor is now at (45, 12) in
                ' client coordinates, so Left grows by 5 and Top by 2. The form then sits under
                ' the cursor again, e.X returns near 40, and the press offset stays fixed.
                Me.Left += e.X - Me.Original_X
                Me.Top += e.Y - Me.Original_Y
            End If
        Catch ex As Exception
            Dim err As New frmGeneralError
            err.ShowDialog()
            Application.Exit()

        End Try
    End Sub

End Class
