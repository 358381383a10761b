' Main shell window with a header showing user and version, a collapsible left menu tree, and a
' content panel that holds one view per menu item. On load it styles the header and tree, builds
' the tree from SupportMenuFilter's visible menus, then navigates to a start menu resolved from
' client settings. Choosing a leaf node runs ShowView, which builds a control through CreateView
' and passes it to SupportViewHost.Swap for pnlContent. Two flags coordinate this: _suppressNav
' mutes tree selection events while the code itself changes the tree, and _navigating blocks
' reentry and new selections while a view is being built.
Imports System.Reflection
Imports AlteVel.DesktopSupport.Core.Data
Imports AlteVel.DesktopSupport.Shell.Dialogs
Imports AlteVel.DesktopSupport.Shell.Menu
Imports AlteVel.DesktopSupport.Shell.Views
Imports AlteVel.DesktopSupport.Shell.Ui
Imports AlteVel.DesktopSupport.Utils

Public Class fmMain

    ''' <summary>
    ''' True while BuildMenuTree or NavigateToMenuId change the tree, so AfterSelect and
    ''' NodeMouseClick ignore the selection changes this code makes itself.
    ''' </summary>
    Private _suppressNav As Boolean
    ''' <summary>
    ''' True only inside ShowView; it stops a second navigation from starting, and BeforeSelect uses
    ''' it to cancel selection changes until the view swap finishes.
    ''' </summary>
    Private _navigating As Boolean
    ''' <summary>
    ''' View currently shown in pnlContent, passed to SupportViewHost.Swap alongside the new view.
    ''' </summary>
    Private _currentView As Control
    ''' <summary>
    ''' Set only by PerformLogout after the user confirms, so FormClosed does not sign the session
    ''' out a second time.
    ''' </summary>
    Private _loggingOut As Boolean
    Private _headerTips As ToolTip
    ''' <summary>
    ''' Kept in fields because DrawNode picks between them on every paint: bold for group nodes,
    ''' regular for leaves.
    ''' </summary>
    Private _menuGroupFont As Font
    Private _menuLeafFont As Font

    ''' <summary>
    ''' Owner-draw palette for the menu tree: plain row, selected row (with white text), hover row,
    ''' and text colors for groups and leaves.
    ''' </summary>
    Private Shared ReadOnly MenuBack As Color = Color.FromArgb(236, 240, 244)
    Private Shared ReadOnly MenuSelectedBack As Color = Color.FromArgb(45, 62, 80)
    Private Shared ReadOnly MenuHotBack As Color = Color.FromArgb(214, 222, 232)
    Private Shared ReadOnly MenuGroupFore As Color = Color.FromArgb(70, 85, 105)
    Private Shared ReadOnly MenuLeafFore As Color = Color.FromArgb(45, 55, 70)

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Order matters: the header and tree styling run before the tree is filled, and navigation
    ''' runs last because it searches the nodes BuildMenuTree creates.
    ''' </summary>
    Private Sub fmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "AlteVel DesktopSupport"
        SupportMasterSplit.StyleVertical(splitMain)

        ConfigureHeaderChrome()
        ConfigureMenuTreeChrome()
        UpdateHeader()
        BuildMenuTree()
        NavigateToMenuId(ResolveStartMenuId())
    End Sub

    ''' <summary>설정 startMenuId에 화면이 있으면 사용, 없으면 근태 캘린더.</summary>
    Private Shared Function ResolveStartMenuId() As String
        ' An empty setting or "home" becomes the calendar id; a stored "home" is also rewritten in
        ' settings so later starts skip this step.
        Dim configured = SupportClientSettings.GetStartMenuId()
        Dim target = configured
        If target.Length = 0 OrElse String.Equals(target, "home", StringComparison.OrdinalIgnoreCase) Then
            target = "attendance.calendar"
            If String.Equals(configured, "home", StringComparison.OrdinalIgnoreCase) Then
                SupportClientSettings.SetStartMenuId("attendance.calendar")
            End If
        End If

        ' The target is used only if it is a visible non-group item. Example: a configured
        ' "hr.card" the user cannot see falls to the calendar check below, and if that is hidden
        ' too, "home" is returned and NavigateToMenuId falls back to the first leaf when no node
        ' has that id.
        Dim visible = SupportMenuFilter.GetVisibleMenus()
        For Each item In visible
            If Not item.IsGroup AndAlso String.Equals(item.MenuId, target, StringComparison.OrdinalIgnoreCase) Then
                Return item.MenuId
            End If
        Next

        For Each item In visible
            If Not item.IsGroup AndAlso String.Equals(item.MenuId, "attendance.calendar", StringComparison.OrdinalIgnoreCase) Then
                Return "attendance.calendar"
            End If
        Next

        Return "home"
    End Function

    ''' <summary>
    ''' Used by CreateView's Home case to choose between the real calendar view and a home
    ''' placeholder.
    ''' </summary>
    Private Shared Function CanOpenAttendanceCalendar() As Boolean
        For Each item In SupportMenuFilter.GetVisibleMenus()
            If Not item.IsGroup AndAlso String.Equals(item.MenuId, "attendance.calendar", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub ConfigureMenuTreeChrome()
        _menuLeafFont = New Font("맑은 고딕", 9.75!, FontStyle.Regular)
        _menuGroupFont = New Font("맑은 고딕", 9.75!, FontStyle.Bold)
        tvMenu.Font = _menuLeafFont

        Try
            ' Control.DoubleBuffered is protected, so it is set through reflection to reduce
            ' flicker in the owner-drawn tree; any failure is ignored and the tree draws without
            ' it.
            Dim prop = GetType(Control).GetProperty("DoubleBuffered", BindingFlags.Instance Or BindingFlags.NonPublic)
            If prop IsNot Nothing Then prop.SetValue(tvMenu, True, Nothing)
        Catch
        End Try
    End Sub

    Private Sub ConfigureHeaderChrome()
        Me.btnToggleMenu.Text = ChrW(&HE700)
        Me.btnChangePassword.Text = ChrW(&HE192)
        ApplyHeaderVersionLabel()

        ' The ToolTip is kept in a field because btnToggleMenu_Click rewrites the toggle button's
        ' tip each time the menu panel changes state.
        _headerTips = New ToolTip()
        _headerTips.SetToolTip(Me.btnToggleMenu, "왼쪽 메뉴 표시/숨기기")
        _headerTips.SetToolTip(Me.btnLogout, "로그아웃 후 로그인 화면으로 돌아갑니다.")
        _headerTips.SetToolTip(Me.btnChangePassword, "비밀번호 변경")
        _headerTips.SetToolTip(Me.lblUser, "로그인 사용자 · DB 서버")
        _headerTips.SetToolTip(Me.lblAppVersion, "설치된 업무지원 버전")
    End Sub

    Private Sub ApplyHeaderVersionLabel()
        Try
            ' Uses the executable's file version, falls back to Application.ProductVersion when
            ' that is blank, and shows an empty label if reading either throws.
            Dim ver = FileVersionInfo.GetVersionInfo(Application.ExecutablePath).FileVersion
            If String.IsNullOrWhiteSpace(ver) Then ver = Application.ProductVersion
            Me.lblAppVersion.Text = "v" & ver.Trim()
        Catch
            Me.lblAppVersion.Text = ""
        End Try
        ' Placed 8 pixels right of the title and 2 pixels lower, after the text is set.
        Me.lblAppVersion.Location = New Point(Me.lblTitle.Right + 8, Me.lblTitle.Top + 2)
    End Sub

    Private Sub btnToggleMenu_Click(sender As Object, e As EventArgs) Handles btnToggleMenu.Click
        ' Collapsing Panel1 hides the menu tree; the tooltip then names the action the next click
        ' will perform.
        splitMain.Panel1Collapsed = Not splitMain.Panel1Collapsed
        If _headerTips IsNot Nothing Then
            If splitMain.Panel1Collapsed Then
                _headerTips.SetToolTip(btnToggleMenu, "왼쪽 메뉴 표시")
            Else
                _headerTips.SetToolTip(btnToggleMenu, "왼쪽 메뉴 숨기기")
            End If
        End If
    End Sub

    Private Sub fmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Any close other than a confirmed logout (such as the window's close button) still ends
        ' the session; PerformLogout has already called SignOut before it closes the form.
        If Not _loggingOut Then
            AppSession.SignOut()
        End If
    End Sub

    Private Sub btnLogout_Click(sender As Object, e As EventArgs) Handles btnLogout.Click
        PerformLogout()
    End Sub

    Private Sub btnChangePassword_Click(sender As Object, e As EventArgs) Handles btnChangePassword.Click
        ShowChangePasswordDialog()
    End Sub

    Private Sub tvMenu_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles tvMenu.BeforeSelect
        ' Cancelling here keeps the highlighted node in step with the view ShowView is still
        ' building.
        If _navigating Then
            e.Cancel = True
        End If
    End Sub

    Private Sub tvMenu_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvMenu.AfterSelect
        If _suppressNav OrElse _navigating Then Return

        Dim item = TryCast(e.Node.Tag, SupportMenuItem)
        If item Is Nothing Then Return
        ' Group nodes never open a view. Keyboard selection of a collapsed group expands it, while
        ' mouse clicks on groups are handled in NodeMouseClick.
        If item.IsGroup Then
            If e.Action = TreeViewAction.ByKeyboard AndAlso Not e.Node.IsExpanded Then
                e.Node.Expand()
            End If
            Return
        End If
        ShowView(item)
    End Sub

    Private Sub tvMenu_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvMenu.NodeMouseClick
        If _suppressNav OrElse _navigating Then Return
        If e.Button <> MouseButtons.Left Then Return

        Dim item = TryCast(e.Node.Tag, SupportMenuItem)
        ' Only left clicks on group nodes toggle here; leaves navigate through AfterSelect
        ' instead.
        If item Is Nothing OrElse Not item.IsGroup Then Return

        Dim info = tvMenu.HitTest(e.Location)
        ' A click on the plus/minus box is skipped because the TreeView already toggles the node
        ' there, and toggling again would undo it.
        If info.Location = TreeViewHitTestLocations.PlusMinus Then
            Return
        End If

        If e.Node.IsExpanded Then
            e.Node.Collapse()
        Else
            e.Node.Expand()
        End If
    End Sub

    Private Sub tvMenu_DrawNode(sender As Object, e As DrawTreeNodeEventArgs) Handles tvMenu.DrawNode
        Dim item = TryCast(e.Node.Tag, SupportMenuItem)
        Dim isGroup = item IsNot Nothing AndAlso item.IsGroup
        ' Hot applies only when the row is not selected, so the selected color always wins over
        ' the hover color.
        Dim isSelected = (e.State And TreeNodeStates.Selected) = TreeNodeStates.Selected
        Dim isHot = (e.State And TreeNodeStates.Hot) = TreeNodeStates.Hot AndAlso Not isSelected

        Dim rowBack = MenuBack
        If isSelected Then
            rowBack = MenuSelectedBack
        ElseIf isHot Then
            rowBack = MenuHotBack
        End If

        ' The fill spans the full client width from x = 0, not just the node's text bounds, so the
        ' highlight covers the whole row, indent included.
        Dim fullRow = New Rectangle(0, e.Bounds.Y, tvMenu.ClientSize.Width, e.Bounds.Height)
        Using b = New SolidBrush(rowBack)
            e.Graphics.FillRectangle(b, fullRow)
        End Using

        Dim fore = If(isSelected, Color.White, If(isGroup, MenuGroupFore, MenuLeafFore))
        DrawMenuExpandGlyph(e, fore)

        Dim nodeFont As Font
        If isGroup AndAlso _menuGroupFont IsNot Nothing Then
            nodeFont = _menuGroupFont
        Else
            nodeFont = If(_menuLeafFont, tvMenu.Font)
        End If

        ' Text starts 16 pixels into the node bounds, leaving space for the 10-pixel glyph drawn
        ' at X+2. Example: bounds X = 20 puts the glyph at 22 to 32 and the text at 36; the width
        ' is clamped at zero for narrow trees.
        Dim textLeft = e.Bounds.X + 16
        Dim textBounds = New Rectangle(textLeft, e.Bounds.Y, Math.Max(0, tvMenu.ClientSize.Width - textLeft - 4), e.Bounds.Height)
        ' NoPrefix shows "&" in titles literally, and EndEllipsis trims titles that overflow the
        ' row.
        Dim flags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        TextRenderer.DrawText(e.Graphics, e.Node.Text, nodeFont, textBounds, fore, flags)
    End Sub

    Private Sub DrawMenuExpandGlyph(e As DrawTreeNodeEventArgs, fore As Color)
        ' Only nodes with children get a glyph.
        If e.Node.Nodes.Count = 0 Then Return

        Dim x = e.Bounds.X + 2
        ' Centers a 10-pixel box vertically; a 20-pixel row gives y = Bounds.Y + 5.
        Dim y = e.Bounds.Y + (e.Bounds.Height - 10) \ 2
        Dim box = New Rectangle(x, y, 10, 10)
        Using glyphPen = New Pen(fore)
            e.Graphics.DrawRectangle(glyphPen, box)
            Dim cy = y + 5
            Dim cx = x + 5
            ' The horizontal bar is always drawn and the vertical bar only while collapsed, giving
            ' "+" for collapsed nodes and "-" for expanded ones.
            e.Graphics.DrawLine(glyphPen, x + 2, cy, x + 10 - 2, cy)
            If Not e.Node.IsExpanded Then
                e.Graphics.DrawLine(glyphPen, cx, y + 2, cx, y + 10 - 2)
            End If
        End Using
    End Sub

    Private Sub PerformLogout()
        ' Once a logout is under way, further clicks return at once.
        If _loggingOut Then Return
        If MessageBox.Show("로그아웃할까요?", "로그아웃", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Return
        End If
        ' The flag is set before Close so FormClosed skips its own SignOut; the login form is
        ' opened before this window closes.
        _loggingOut = True
        AppSession.SignOut()
        My.Application.OpenLoginAfterLogout()
        Me.Close()
    End Sub

    Private Sub ShowChangePasswordDialog()
        Using dlg As New fmChangePassword()
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub UpdateHeader()
        If AppSession.IsSignedIn Then
            lblUser.Text = $"{AppSession.UserName} ({AppSession.LoginId})  ·  {DatabaseConfig.GetDataSourceDisplay()}"
        Else
            lblUser.Text = "세션 없음"
        End If
    End Sub

    ''' <summary>
    ''' Two passes: the first adds top-level items and groups, placing a group under its parent only
    ''' if that parent was already added earlier in the list, else at the root. The second adds
    ''' leaves under their parent, or at the root when the parent is missing or hidden.
    ''' </summary>
    Private Sub BuildMenuTree()
        ' Clearing and refilling the nodes can raise selection events, so navigation is muted
        ' until EndUpdate.
        _suppressNav = True
        tvMenu.BeginUpdate()
        tvMenu.Nodes.Clear()

        Dim visible = SupportMenuFilter.GetVisibleMenus()
        Dim nodeMap As New Dictionary(Of String, TreeNode)(StringComparer.OrdinalIgnoreCase)

        For Each item In visible
            If item.ParentMenuId.Length = 0 OrElse item.IsGroup Then
                Dim node = New TreeNode(item.Title) With {.Tag = item, .Name = item.MenuId}
                nodeMap(item.MenuId) = node
                If item.ParentMenuId.Length = 0 OrElse Not nodeMap.ContainsKey(item.ParentMenuId) Then
                    tvMenu.Nodes.Add(node)
                Else
                    nodeMap(item.ParentMenuId).Nodes.Add(node)
                End If
            End If
        Next

        For Each item In visible
            If item.ParentMenuId.Length = 0 OrElse item.IsGroup Then Continue For
            ' A menu id already added is skipped, so duplicate leaf ids in the list produce one
            ' node.
            If nodeMap.ContainsKey(item.MenuId) Then Continue For
            Dim leaf = New TreeNode(item.Title) With {.Tag = item, .Name = item.MenuId}
            nodeMap(item.MenuId) = leaf
            If nodeMap.ContainsKey(item.ParentMenuId) Then
                nodeMap(item.ParentMenuId).Nodes.Add(leaf)
            Else
                tvMenu.Nodes.Add(leaf)
            End If
        Next

        ' The tree starts fully collapsed; NavigateToMenuId later selects a node, which may expand
        ' its parents.
        tvMenu.CollapseAll()
        tvMenu.EndUpdate()
        _suppressNav = False
    End Sub

    Friend Sub NavigateToMenuId(menuId As String)
        Dim node = FindNodeByMenuId(tvMenu.Nodes, menuId)
        ' An unknown id, including "home" from ResolveStartMenuId, falls back to the first leaf in
        ' tree order; an empty tree shows the placeholder view.
        If node Is Nothing Then node = FindFirstLeaf(tvMenu.Nodes)
        If node Is Nothing Then
            ShowView(Nothing)
            Return
        End If

        ' Selection is set with navigation muted so AfterSelect does not call ShowView; it is
        ' called once explicitly below.
        _suppressNav = True
        tvMenu.SelectedNode = node
        _suppressNav = False

        Dim item = TryCast(node.Tag, SupportMenuItem)
        ShowView(item)
    End Sub

    Private Sub ShowView(item As SupportMenuItem)
        ' Reentrant calls are dropped, not queued.
        If _navigating Then Return
        _navigating = True
        ' The tree's prior Enabled state is restored in Finally rather than forced to True, so it
        ' comes back even if view creation throws.
        Dim menuWasEnabled = tvMenu.Enabled
        Try
            Me.UseWaitCursor = True
            Cursor.Current = Cursors.WaitCursor
            tvMenu.Enabled = False
            ' DoEvents lets the wait cursor and the disabled tree paint before a view that may be
            ' slow to build is constructed.
            Application.DoEvents()

            Dim view As Control
            If item Is Nothing Then
                Dim ph = New ucPlaceholderView()
                ph.SetContent("표시할 메뉴가 없습니다.", "모듈·권한을 확인하세요.")
                view = ph
            Else
                view = CreateView(item)
            End If

            SupportViewHost.Swap(pnlContent, view, _currentView)
        Finally
            tvMenu.Enabled = menuWasEnabled
            Me.UseWaitCursor = False
            Cursor.Current = Cursors.Default
            _navigating = False
        End Try
    End Sub

    Private Function CreateView(item As SupportMenuItem) As Control
        Select Case item.ViewKind
            ' Home opens the attendance calendar when the user can see that menu, otherwise a
            ' summary placeholder with user, database and attendance module state.
            Case SupportViewKind.Home
                If CanOpenAttendanceCalendar() Then
                    Return New ucAttendanceCalendarView()
                End If
                Dim ph = New ucPlaceholderView()
                Dim mod_Attendance = If(AppSession.IsModuleOn("attendance"), "근태 모듈 ON", "근태 모듈 OFF")
                ph.SetContent("업무지원 홈",
                              $"로그인: {AppSession.UserName}" & Environment.NewLine &
                              $"DB: {DatabaseConfig.GetDataSourceDisplay()}" & Environment.NewLine &
                              mod_Attendance & Environment.NewLine & Environment.NewLine &
                              "연차 달력 권한이 없어 홈 안내만 표시합니다.")
                Return ph
            Case SupportViewKind.AttendanceUsage
                Return New ucAttendanceUsageView()
            Case SupportViewKind.AttendanceCalendar
                Return New ucAttendanceCalendarView()
            Case SupportViewKind.CompanyPolicyHub
                Return New ucCompanyPolicyHub()
            Case SupportViewKind.EmployeeMaster
                Return New ucEmployeeMasterView()
            Case SupportViewKind.OrganizationMaster
                Return New ucOrganizationMasterView()
            Case SupportViewKind.PartnerOwner
                Return New ucPartnerOwnerView()
            Case SupportViewKind.AttendanceApply
                Return New ucAttendanceApplyView()
            Case SupportViewKind.AttendanceConfirm
                Return New ucAttendanceConfirmView()
            Case SupportViewKind.AttendanceStatus
                Return New ucAttendanceStatusView()
            Case SupportViewKind.RoleAssign
                Return New ucRoleAssignView()
            Case SupportViewKind.PersonalSettings
                Return New ucPersonalSettingsView()
            ' Every view kind not listed above falls here and gets a placeholder showing the
            ' item's module and permission keys, or "(없음)" when blank.
            Case Else
                Dim ph = New ucPlaceholderView()
                Dim mod_ = If(String.IsNullOrWhiteSpace(item.ModuleId), "(없음)", item.ModuleId)
                Dim perm = If(String.IsNullOrWhiteSpace(item.PermissionKey), "(없음)", item.PermissionKey)
                Dim planExtra As String = ""
                ' Only "hr.card" and "hr.appoint" get extra planning text appended; other ids get
                ' none.
                If String.Equals(item.MenuId, "hr.card", StringComparison.OrdinalIgnoreCase) Then
                    planExtra = Environment.NewLine & Environment.NewLine &
                        "예정: 연락처·주소·증명사진." & Environment.NewLine &
                        "사진은 Backend /api/files (Owner=Supp직원 Id) 로 올리고," & Environment.NewLine &
                        "직원 마스터 목록에는 썸네일만 표시할 예정입니다."
                ElseIf String.Equals(item.MenuId, "hr.appoint", StringComparison.OrdinalIgnoreCase) Then
                    planExtra = Environment.NewLine & Environment.NewLine &
                        "뼈대: dbo.Supp발령 (소속 이력)." & Environment.NewLine &
                        "직원 마스터에서 조직을 바꾸면 자동으로 이력이 쌓입니다." & Environment.NewLine &
                        "과거 팀 집계: 기준일 구간의 조직Id 조인 (전용 UI·ERP 연계는 후행)."
                End If
                ph.SetContent(item.Title,
                              "준비 중인 화면입니다." & Environment.NewLine & Environment.NewLine &
                              $"모듈: {mod_}" & Environment.NewLine &
                              $"권한: {perm}" & Environment.NewLine & Environment.NewLine &
                              "구현 완료 시 메뉴 제목의 「(stub)」만 제거하면 됩니다." & Environment.NewLine &
                              "납품 시 미사용 모듈은 Supp모듈설정.사용여부=0 으로 숨깁니다." &
                              planExtra)
                Return ph
        End Select
    End Function

    ''' <summary>
    ''' Depth-first search in node order, comparing ids case-insensitively; it returns the first
    ''' match, so a parent matches before its children.
    ''' </summary>
    Private Shared Function FindNodeByMenuId(nodes As TreeNodeCollection, menuId As String) As TreeNode
        For Each tn As TreeNode In nodes
            Dim item = TryCast(tn.Tag, SupportMenuItem)
            If item IsNot Nothing AndAlso String.Equals(item.MenuId, menuId, StringComparison.OrdinalIgnoreCase) Then
                Return tn
            End If
            Dim hit = FindNodeByMenuId(tn.Nodes, menuId)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Depth-first search for the first non-group item; nodes without a SupportMenuItem tag are not
    ''' returned but their children are still searched.
    ''' </summary>
    Private Shared Function FindFirstLeaf(nodes As TreeNodeCollection) As TreeNode
        For Each tn As TreeNode In nodes
            Dim item = TryCast(tn.Tag, SupportMenuItem)
            If item IsNot Nothing AndAlso Not item.IsGroup Then Return tn
            Dim hit = FindFirstLeaf(tn.Nodes)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

End Class
