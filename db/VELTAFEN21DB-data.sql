-- VELTAFEN21DB: the data a first start needs. Load after VELTAFEN21DB.sql on an empty catalog.
-- One company (회사Id 1 in 002, the TBL_COMPANY_INFO row in 001) and its system administrator
-- `admin`, whose password is the one 002 gives new accounts (ErpLoginAccountQueries.DefaultPassword).

-- 001 company block
INSERT INTO [dbo].[TBL_COMPANY_INFO]
    ([CMNAME], [CMNUM], [CMOWNER], [CMADDR], [CMCONDITIONS], [CMTYPE], [CMTEL], [CMFAX], [CMEMAIL], [CMBANK],
     [CMREGKEY], [CMREGSTATUS], [CMREGDATE], [SlipPaperTypeNumber])
VALUES
    (N'우리회사', N'000-00-00000', N'관리자', N'', N'제조', N'조명', N'', N'', N'', N'',
     N'', N'', N'', 0);

-- System administrator (login for both programs)
INSERT INTO [dbo].[TBL_EMP]
    ([EMP_ID], [EMP_PS], [EMP_NAME], [EMP_TEL], [EMP_TEL_EXTENSION], [EMP_STATUS], [EMP_ADMIN],
     [EMP_본부명], [EMP_팀명], [EMP_내선번호], [EMP_메일], [담당], [IsActive])
VALUES
    (N'admin', N'1111', N'시스템관리자', N'', N'', 0, 1, N'', N'', N'', N'', NULL, 1);

-- 001: every permission flag for admin
INSERT INTO [dbo].[TBL_USER_PERMISSION]
    ([EMP_ID], [P_ADMIN],
     [P_SLIP_매출_VIEW], [P_SLIP_매출_ADD], [P_SLIP_매출_MOD], [P_SLIP_매출_DEL],
     [P_SLIP_매입_VIEW], [P_SLIP_매입_ADD], [P_SLIP_매입_MOD], [P_SLIP_매입_DEL],
     [P_SLIP_구매발주_VIEW], [P_SLIP_구매발주_ADD], [P_SLIP_구매발주_MOD], [P_SLIP_구매발주_DEL],
     [P_SLIP_생산의뢰_VIEW], [P_SLIP_생산의뢰_ADD], [P_SLIP_생산의뢰_MOD], [P_SLIP_생산의뢰_DEL],
     [P_SLIP_생산완료_VIEW], [P_SLIP_생산완료_ADD], [P_SLIP_생산완료_MOD], [P_SLIP_생산완료_DEL],
     [P_SLIP_반품_VIEW], [P_SLIP_반품_ADD], [P_SLIP_반품_MOD], [P_SLIP_반품_DEL],
     [P_SLIP_출고_VIEW], [P_SLIP_출고_ADD], [P_SLIP_출고_MOD], [P_SLIP_출고_DEL],
     [P_SLIP_입금_VIEW], [P_SLIP_입금_ADD], [P_SLIP_입금_MOD], [P_SLIP_입금_DEL],
     [P_SLIP_출금_VIEW], [P_SLIP_출금_ADD], [P_SLIP_출금_MOD], [P_SLIP_출금_DEL],
     [P_SLIP_QCAS_VIEW], [P_SLIP_QCAS_ADD], [P_SLIP_QCAS_MOD], [P_SLIP_QCAS_DEL],
     [P_BASE_INFO_VIEW], [P_BASE_INFO_ADD], [P_BASE_INFO_GDS_ADD], [P_BASE_MECH_INFO_ADD], [P_BASE_MEIP_INFO_ADD],
     [P_REPORTVIEW], [P_REPORTPRINT], [P_IMPORT], [P_EXPORT])
VALUES
    (N'admin', 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1,
     1, 1, 1, 1, 1,
     1, 1, 1, 1);

-- 002: admin's 업무지원 profile (first row of the identity: Id 1), linked to TBL_EMP by ErpEmpId
INSERT INTO [dbo].[Supp직원]
    ([회사Id], [조직Id], [직원번호], [이름], [표시직책], [재직상태], [입사일], [ErpEmpId], [사용여부], [연차적용제외])
VALUES
    (1, NULL, NULL, N'시스템관리자', N'', N'Active', NULL, N'admin', 1, 1);

-- 002: roles of company 1
INSERT INTO [dbo].[Supp역할] ([Id], [회사Id], [역할코드], [역할명], [사용여부]) VALUES (1, 1, N'DevAdmin', N'개발관리자', 1);
INSERT INTO [dbo].[Supp역할] ([Id], [회사Id], [역할코드], [역할명], [사용여부]) VALUES (2, 1, N'Manager',  N'관리자',     1);
INSERT INTO [dbo].[Supp역할] ([Id], [회사Id], [역할코드], [역할명], [사용여부]) VALUES (3, 1, N'Exec',     N'임원',       1);
INSERT INTO [dbo].[Supp역할] ([Id], [회사Id], [역할코드], [역할명], [사용여부]) VALUES (4, 1, N'Lead',     N'팀장',       1);
INSERT INTO [dbo].[Supp역할] ([Id], [회사Id], [역할코드], [역할명], [사용여부]) VALUES (5, 1, N'Employee', N'직원',       1);

-- 002: permission keys the code checks, per role
INSERT INTO [dbo].[Supp역할권한] ([역할Id], [권한키]) VALUES
    (1, N'core.admin'), (1, N'core.dev'), (1, N'core.role'), (1, N'core.employee'), (1, N'core.org'), (1, N'core.partner'),
    (1, N'attendance.all'), (1, N'attendance.confirm'), (1, N'attendance.dateCorrect'), (1, N'attendance.dateAudit'),
    (1, N'attendance.edit'), (1, N'attendance.policy'),
    (2, N'core.role'), (2, N'core.employee'), (2, N'core.org'), (2, N'core.partner'),
    (2, N'attendance.all'), (2, N'attendance.confirm'), (2, N'attendance.dateCorrect'), (2, N'attendance.dateAudit'),
    (2, N'attendance.edit'), (2, N'attendance.policy'),
    (3, N'attendance.all'), (3, N'attendance.confirm'), (3, N'attendance.dateAudit'),
    (4, N'attendance.confirm');

-- 002: admin holds DevAdmin
INSERT INTO [dbo].[Supp직원역할] ([직원Id], [역할Id]) VALUES (1, 1);

-- 002: modules (the screens in the code belong to core, attendance and hr; the rest stay off)
INSERT INTO [dbo].[Supp모듈설정] ([회사Id], [모듈Id], [사용여부]) VALUES
    (1, N'core', 1), (1, N'attendance', 1), (1, N'hr', 1),
    (1, N'holiday', 0), (1, N'leave', 0), (1, N'eval', 0), (1, N'labor', 0), (1, N'welfare', 0), (1, N'ga', 0),
    (1, N'recruit', 0), (1, N'learning', 0), (1, N'cert', 0), (1, N'selfsvc', 0), (1, N'payroll.link', 0);

-- 002: attendance policy seed (ucAttendancePolicyPanel: 4.5-day week 09:00-18:00, lunch 12:30-13:30;
-- 반차 0.5 · 1~7시간 0.125~0.875 · 경조 1; 1~2년 15일 … 21년 이상 25일). Policy Id 1. 연차 is counted per hour
-- (AttendanceDayExpand.MinutesToPolicyDays, 1시간=0.125일), so its fraction is 0.125.
INSERT INTO [dbo].[SuppAtt정책]
    ([회사Id], [적용시작일], [근무제코드], [주근무일수], [기본출근시각], [기본퇴근시각], [점심시작시각], [점심종료시각], [사용여부], [비고])
VALUES
    (1, '2000-01-01', N'Days4_5', 4.5, '09:00:00', '18:00:00', '12:30:00', '13:30:00', 1, N'');

INSERT INTO [dbo].[SuppAtt종류환산] ([정책Id], [종류코드], [종류명], [일수환산], [정렬순서], [사용여부]) VALUES
    (1, N'ANNUAL', N'연차',  0.125,  10, 1),
    (1, N'HALF',   N'반차',  0.500,  20, 1),
    (1, N'H1',     N'1시간', 0.125,  30, 1),
    (1, N'H2',     N'2시간', 0.250,  40, 1),
    (1, N'H3',     N'3시간', 0.375,  50, 1),
    (1, N'H4',     N'4시간', 0.500,  60, 1),
    (1, N'H5',     N'5시간', 0.625,  70, 1),
    (1, N'H6',     N'6시간', 0.750,  80, 1),
    (1, N'H7',     N'7시간', 0.875,  90, 1),
    (1, N'FAMILY', N'경조',  1.000, 100, 1),
    (1, N'OTHER',  N'기타',  0.020, 110, 1);

INSERT INTO [dbo].[SuppAtt부여구간] ([정책Id], [근속시작년], [근속종료년], [부여일수], [정렬순서]) VALUES
    (1,  1,    2, 15,  10),
    (1,  3,    4, 16,  20),
    (1,  5,    6, 17,  30),
    (1,  7,    8, 18,  40),
    (1,  9,   10, 19,  50),
    (1, 11,   12, 20,  60),
    (1, 13,   14, 21,  70),
    (1, 15,   16, 22,  80),
    (1, 17,   18, 23,  90),
    (1, 19,   20, 24, 100),
    (1, 21, NULL, 25, 110);

-- 001: one entry in each code list that a slip screen loads into a combo or list when it opens
-- (fmSlipMech 운송, fmSlipElectronicballastUsage 부서, fmSlipMechDC/fmSlipMeipDC 공제종류, fmSlipQcAs 불량유형/처리방법).
-- The 공제종류 IDs are one character: the deduction screens store the first character of the "ID:name" item.
INSERT INTO [dbo].[운송code] ([운송ID], [운송방법]) VALUES (1, N'택배');
INSERT INTO [dbo].[부서ID] ([부서id], [부서명]) VALUES (N'01', N'생산부');
INSERT INTO [dbo].[판매공제코드] ([종류ID], [공제종류]) VALUES (N'1', N'할인');
INSERT INTO [dbo].[공제종류CODE] ([공제종류ID], [공제종류]) VALUES (N'1', N'할인');
INSERT INTO [dbo].[QCAS_불량유형] ([불량유형]) VALUES (N'기타');
INSERT INTO [dbo].[QCAS_처리방법] ([AS처리방법유형]) VALUES (N'수리');
