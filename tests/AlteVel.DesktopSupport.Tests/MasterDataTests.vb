Imports AlteVel.DesktopSupport
Imports AlteVel.DesktopSupport.Auth
Imports AlteVel.DesktopSupport.Core
Imports AlteVel.DesktopSupport.Shell.Views
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>The master-data jobs of 002 (employees, ERP accounts, organisations, partner owners, roles,
''' 매출처 search) through its own query classes, each test in a company id of its own.</summary>
Public Class MasterDataTests

    Private Shared Function NewCompany() As Long
        TestDb.UseStandIn()
        Return 1000000L + New Random(Guid.NewGuid().GetHashCode()).Next(9000000)
    End Function

    ''' <summary>
    ''' Inserts an organisation with sort order 0 and in use, and returns the id that
    ''' InsertOrganization hands back through its last ByRef argument. The assert carries the
    ''' query's own message, so a setup failure shows the real reason.
    ''' </summary>
    Private Shared Function NewOrg(c As Long, parentId As Long?, code As String) As Long
        Dim id As Long
        Dim r = OrganizationQueries.InsertOrganization(c, parentId, code, "조직 " & code, 0, True, id)
        Assert.True(r.Success, r.ErrorMessage)
        Return id
    End Function

    ''' <summary>
    ''' Inserts an active employee who starts on 2020-01-01. That start date becomes the start of
    ''' the initial appointment row that the history test reads back.
    ''' </summary>
    Private Shared Function NewEmployee(c As Long, orgId As Long?, empNo As String, name As String) As Long
        Dim id As Long
        Dim r = EmployeeQueries.InsertEmployee(c, orgId, empNo, name, "사원", "Active", #2020-01-01#, "", id)
        Assert.True(r.Success, r.ErrorMessage)
        Return id
    End Function

    <Fact>
    Public Sub EmployeeSaveRefusesTakenNumberAndAnOrgChangeWritesAppointmentHistory()
        Dim c = NewCompany()
        Dim org1 = NewOrg(c, Nothing, "O1"), org2 = NewOrg(c, Nothing, "O2")
        Dim emp = NewEmployee(c, org1, "0001", "김직원")
        Dim dummy As Long
        ' "1" is refused as a duplicate of the existing "0001", so the check treats the two
        ' spellings as the same number.
        Assert.Equal("같은 사번이 이미 있습니다.",
                     EmployeeQueries.InsertEmployee(c, Nothing, "1", "이직원", "", "Active", Nothing, "", dummy).ErrorMessage)
        ' Five digits fall outside the four-digit range that the message describes.
        Assert.Equal("사번은 숫자 4자리(0001~9999)이거나 비워 두세요.",
                     EmployeeQueries.InsertEmployee(c, Nothing, "12345", "이직원", "", "Active", Nothing, "", dummy).ErrorMessage)
        ' With only 0001 taken in this company, the suggestion is the next four-digit number.
        Assert.Equal("0002", EmployeeQueries.SuggestNextEmpNo(c))

        ' The only change is the move from org1 to org2 (and the position), which is what produces
        ' a new appointment row.
        Dim r = EmployeeQueries.UpdateEmployee(c, emp, org2, "0001", "김직원", "대리", "Active", #2020-01-01#, "", True)
        Assert.True(r.Success, r.ErrorMessage)
        Assert.Equal("대리", CStr(EmployeeQueries.LoadEmployee(c, emp)("표시직책")))
        ' The history comes back newest first: row 0 is the transfer and row 1 is the initial
        ' appointment.
        Dim h = AppointmentQueries.LoadHistory(c, emp).Rows
        Assert.Equal(2, h.Count)
        ' The transfer row starts today and has a DBNull end, so it is the open period.
        Assert.Equal({CObj(org2), "전보", Date.Today, DBNull.Value}, {h(0)("조직Id"), h(0)("발령유형"), CDate(h(0)("시작일")), h(0)("종료일")})
        ' The old period is closed on the day before the change (2020-01-01 to yesterday), so the
        ' two periods never overlap.
        Assert.Equal({CObj(org1), "초기", #2020-01-01#, Date.Today.AddDays(-1)}, {h(1)("조직Id"), h(1)("발령유형"), CDate(h(1)("시작일")), CDate(h(1)("종료일"))})
    End Sub

    <Fact>
    Public Sub OrganizationSaveRefusesDuplicateCodeAndParentCycle()
        Dim c = NewCompany()
        ' Builds a three-level chain TOP > CHILD > GRAND so that a cycle can be tried from the
        ' top.
        Dim top = NewOrg(c, Nothing, "TOP")
        Dim child = NewOrg(c, top, "CHILD")
        Dim grandChild = NewOrg(c, child, "GRAND")
        Dim dummy As Long
        ' " CHILD " with spaces still counts as taken, so codes are compared after trimming.
        Assert.Equal("같은 조직코드가 이미 있습니다.", OrganizationQueries.InsertOrganization(c, Nothing, " CHILD ", "다른 조직", 0, True, dummy).ErrorMessage)
        ' Update also checks against the other rows: renaming GRAND to TOP clashes with the top
        ' unit.
        Assert.Equal("같은 조직코드가 이미 있습니다.", OrganizationQueries.UpdateOrganization(c, grandChild, child, "TOP", "손자", 0, True).ErrorMessage)
        ' TOP keeps its own code here, and the refusal is the cycle message, because its
        ' grandchild cannot become its parent.
        Assert.Equal("하위 조직을 상위로 지정할 수 없습니다(순환).", OrganizationQueries.UpdateOrganization(c, top, grandChild, "TOP", "최상위", 0, True).ErrorMessage)

        ' A valid update moves GRAND directly under TOP, renames it, and sets sort order 5 and not
        ' in use in one call.
        Assert.True(OrganizationQueries.UpdateOrganization(c, grandChild, top, "GRAND2", "손자", 5, False).Success)
        Dim row = OrganizationQueries.LoadOrganization(c, grandChild)
        Assert.Equal({CObj(top), "GRAND2", False}, {row("상위조직Id"), row("조직코드"), row("사용여부")})
    End Sub

    <Fact>
    Public Sub OrganizationScreenSavesTheOrderTypedIntoANewUnit()
        Dim c = NewCompany()
        ' The session carries company c and only the org permission. The Finally block signs out
        ' so the shared AppSession does not leak into the next test.
        AppSession.SignIn(New SupportAuthResult With {.Success = True, .LoginId = "org.test", .CompanyId = c,
                                                      .PermissionKeys = New List(Of String) From {"core.org"}})
        Try
            Using form As New Form(), view As New ucOrganizationMasterView()
                ' Reads private instance fields of the view by reflection, because its controls
                ' are not exposed.
                Dim field = Function(name As String) GetType(ucOrganizationMasterView).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(view)
                form.Controls.Add(view)
                ' Showing the form makes the controls visible, which PerformClick needs for the
                ' clicks to take effect.
                form.Show()
                DirectCast(field("_btnNew"), Button).PerformClick()
                DirectCast(field("_txtCode"), TextBox).Text = "SORT"
                DirectCast(field("_txtName"), TextBox).Text = "정렬"
                ' Sets Text rather than Value, so the saved order has to come from what was typed.
                DirectCast(field("_numSort"), NumericUpDown).Text = "7"
                DirectCast(field("_btnSave"), Button).PerformClick()
            End Using
            ' Reads the row straight from the table after the form has been disposed. Scalar
            ' returns 0 when no row matches.
            Assert.Equal(7L, TestDb.Scalar("SELECT 정렬순서 FROM dbo.[Supp조직] WHERE 회사Id = @p0 AND 조직코드 = N'SORT'", c))
        Finally
            AppSession.SignOut()
        End Try
    End Sub

    <Fact>
    Public Sub PartnerAssignChangeAndReleaseWriteOwnerHistory()
        Dim c = NewCompany()
        ' Both employees have no employee number and no organisation, which is enough to act as
        ' partner owners.
        Dim kim = NewEmployee(c, Nothing, "", "김영업"), lee = NewEmployee(c, Nothing, "", "이영업")
        Dim partner As Long
        Assert.True(PartnerOwnerQueries.EnsurePartner(c, "P001", "가나조명", partner).Success)

        Assert.True(PartnerOwnerQueries.AssignOwner(c, partner, kim, #2026-01-10#, "S1").Success)
        ' Assigning the person who already owns the partner is refused.
        Assert.Equal("이미 같은 담당자가 지정되어 있습니다.", PartnerOwnerQueries.AssignOwner(c, partner, kim, #2026-01-20#).ErrorMessage)
        ' Switching owners on 02-01 closes the first owner's period on 01-31.
        Assert.True(PartnerOwnerQueries.AssignOwner(c, partner, lee, #2026-02-01#).Success)
        Assert.Equal(lee, CLng(PartnerOwnerQueries.LoadPartner(c, partner)("현재직원Id")))
        ' Releasing on 03-01 closes the open period on 02-28.
        Assert.True(PartnerOwnerQueries.ClearOwner(c, partner, #2026-03-01#, "퇴사").Success)
        ' A second release finds no owner and is refused.
        Assert.Equal("현재 지정된 담당자가 없습니다.", PartnerOwnerQueries.ClearOwner(c, partner, #2026-03-02#).ErrorMessage)

        Assert.True(IsDBNull(PartnerOwnerQueries.LoadPartner(c, partner)("현재직원Id")))
        ' Flattens each history row to "name start~end type remark" so the whole history compares
        ' as a list of strings.
        Dim h = PartnerOwnerQueries.LoadHistory(c, partner).Rows.Cast(Of DataRow)().
            Select(Function(r) $"{r("담당명")} {CDate(r("시작일")):MM-dd}~{CDate(r("종료일")):MM-dd} {r("변경유형")} {r("비고")}").ToList()
        ' Still only two rows, newest first: the release closed the second owner's row instead of
        ' adding a row, and that row now shows the release type and remark.
        Assert.Equal({"이영업 02-01~02-28 해제 퇴사", "김영업 01-10~01-31 지정 "}, h)
    End Sub

    <Fact>
    Public Sub RoleSaveKeepsTheLastDevAdminAndTheActorsOwn()
        Dim c = NewCompany()
        ' DevAdmin is never among the assignable roles, so a save takes it away only when the
        ' company's DevAdmin role is switched off; that is the case the protection guards.
        Dim dev = c * 10 + 1, lead = c * 10 + 4
        TestDb.Exec("INSERT INTO dbo.[Supp역할] (Id, 회사Id, 역할코드, 역할명, 사용여부) VALUES " &
                    "(@p0, @p2, N'DevAdmin', N'개발관리자', 0), (@p1, @p2, N'Lead', N'팀장', 1)", dev, lead, c)
        Dim holder = NewEmployee(c, Nothing, "", "홀더"), actor = NewEmployee(c, Nothing, "", "작업자")
        ' The holder is the only DevAdmin in this company.
        TestDb.Exec("INSERT INTO dbo.[Supp직원역할] (직원Id, 역할Id) VALUES (@p0, @p1)", holder, dev)
        AppSession.SignIn(New SupportAuthResult With {.Success = True, .LoginId = "role.test", .EmployeeId = actor, .CompanyId = c,
                                                      .PermissionKeys = New List(Of String) From {"core.role"}})
        Try
            ' When actor and target are the same person, the message is the one about one's own
            ' DevAdmin role.
            Assert.Equal("본인 계정의 DevAdmin 역할은 제거할 수 없습니다.", RoleAssignQueries.SaveEmployeeRoles(c, holder, holder, {lead}).ErrorMessage)
            ' Another actor meets the last-DevAdmin rule instead, and the next line confirms that
            ' nothing was written.
            Assert.Equal("회사의 마지막 DevAdmin은 제거할 수 없습니다.", RoleAssignQueries.SaveEmployeeRoles(c, actor, holder, {lead}).ErrorMessage)
            Assert.Equal({dev}, RoleAssignQueries.LoadEmployeeRoleIds(holder))

            ' The actor holds no DevAdmin role, so the save goes through and replaces the roles
            ' with Lead alone.
            Dim r = RoleAssignQueries.SaveEmployeeRoles(c, actor, actor, {lead})
            Assert.True(r.Success, r.ErrorMessage)
            Assert.Equal({"팀장"}, RoleAssignQueries.LoadEmployeeRoleNames(c, actor))
            ' An empty array removes every role the actor holds.
            Assert.True(RoleAssignQueries.SaveEmployeeRoles(c, actor, actor, {}).Success)
            Assert.Empty(RoleAssignQueries.LoadEmployeeRoleIds(actor))
        Finally
            AppSession.SignOut()
        End Try
    End Sub

    <Fact>
    Public Sub ErpAccountCreateRefusesTakenIdThenLinksAndUnlinks()
        Dim c = NewCompany()
        Dim first = NewEmployee(c, Nothing, "", "첫직원"), second = NewEmployee(c, Nothing, "", "둘째직원")
        Dim id = TestDb.NewLoginId()
        ' Creates a login in TBL_EMP and links it to the first employee in one call.
        Dim r = ErpLoginAccountQueries.CreateAndLink(c, first, id, "첫직원")
        Assert.True(r.Success, r.ErrorMessage)
        ' The new login signs in with the class's default password.
        Assert.True(SupportAuthService.Authenticate(id, ErpLoginAccountQueries.DefaultPassword).Success)
        ' The upper-case copy of the same id is refused, so the lookup ignores case.
        Assert.StartsWith("이미 TBL_EMP에 있는 ID입니다.", ErpLoginAccountQueries.CreateAndLink(c, second, id.ToUpperInvariant(), "둘째직원").ErrorMessage)
        ' Linking an id that is already linked elsewhere is refused, and the message names the
        ' current holder.
        Assert.StartsWith("이미 「첫직원」에 연결된 로그인 ID입니다.", ErpLoginAccountQueries.LinkExisting(c, second, id).ErrorMessage)

        ' Unlinking the first employee frees the id for the second.
        Assert.True(EmployeeQueries.ClearErpEmpId(c, first).Success)
        Assert.True(ErpLoginAccountQueries.LinkExisting(c, second, id).Success)
        Assert.Equal(second, CLng(EmployeeQueries.FindByErpEmpId(c, id)("Id")))
        Assert.True(IsDBNull(EmployeeQueries.LoadEmployee(c, first)("ErpEmpId")))
    End Sub

    <Fact>
    Public Sub SalesClientSearchMatchesNamePartCodeOrBusinessNumber()
        ' Calls UseStandIn directly because no company is made. The random tag keeps this run's
        ' rows apart from earlier ones.
        TestDb.UseStandIn()
        Dim tag = TestDb.NewLoginId()
        ' The first row gets the business number tag & "N" and a NULL trade flag. The second gets
        ' a fixed number and 'X'.
        TestDb.Exec("INSERT INTO dbo.[매출처code] (업체code, 업체명, 사업자번호, 거래여부) VALUES " &
                    "(@p0, @p1, @p2, NULL), (@p3, @p4, N'999-99-99999', N'X')",
                    tag & "A", "가나조명 " & tag, tag & "N", tag & "B", "다라전기 " & tag)
        ' Returns the result's code column in result order. The table column 업체code comes back as
        ' 업체코드.
        Dim codes = Function(key As String) ErpSalesClientQueries.Search(key).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("업체코드"))).ToList()
        ' The bare tag appears in both names and both codes, so both rows match, in code order.
        Assert.Equal({tag & "A", tag & "B"}, codes(tag))
        ' tag & "N" appears only in the first row's business number.
        Assert.Equal({tag & "A"}, codes(tag & "N"))
        Dim byCode = ErpSalesClientQueries.Search(" " & tag & "B ").Rows
        ' The phone column, never inserted, comes back as an empty string, and the 'X' flag comes
        ' back unchanged.
        Assert.Equal({"다라전기 " & tag, "X", ""}, {byCode(0)("업체명"), byCode(0)("거래여부"), byCode(0)("전화")})
        ' A blank key returns a table with no columns at all.
        Assert.Equal(0, ErpSalesClientQueries.Search(" ").Columns.Count)
    End Sub

End Class
