-- VELTAFEN21DB: schema of the catalog both programs use (001 AlteVel ERP, 002 AlteVel.DesktopSupport).
-- Column names are spelled as the programs' SQL spells them; where the two programs name the same
-- thing differently (001 [매출처code].업체code, 002 [매출처].매출처코드) each keeps its own spelling.
-- Load after an empty catalog; data for a first start is in VELTAFEN21DB-data.sql.

------------------------------------------------------------------------------------------------
-- Shared by 001 and 002: login accounts
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[TBL_EMP] (
    [EMP_ID]            NVARCHAR(30)  NOT NULL CONSTRAINT [PK_TBL_EMP] PRIMARY KEY,
    [EMP_PKEY]          INT           IDENTITY(1,1) NOT NULL,      -- 001 UPkey
    [EMP_PS]            NVARCHAR(50)  NOT NULL,
    [EMP_NAME]          NVARCHAR(50)  NULL,
    [EMP_TEL]           NVARCHAR(50)  NULL,                        -- 001 UTel
    [EMP_TEL_EXTENSION] NVARCHAR(20)  NULL,                        -- 001 UTelExt
    [EMP_STATUS]        INT           NOT NULL CONSTRAINT [DF_TBL_EMP_STATUS] DEFAULT 0,  -- 0 재직, 1 휴직, 2 퇴사
    [EMP_ADMIN]         INT           NOT NULL CONSTRAINT [DF_TBL_EMP_ADMIN] DEFAULT 0,   -- 001 UAdmin
    [EMP_본부명]        NVARCHAR(50)  NULL,
    [EMP_팀명]          NVARCHAR(50)  NULL,
    [EMP_내선번호]      NVARCHAR(20)  NULL,
    [EMP_메일]          NVARCHAR(100) NULL,
    [담당]              NVARCHAR(50)  NULL,
    [IsActive]          BIT           NOT NULL CONSTRAINT [DF_TBL_EMP_IsActive] DEFAULT 1
);

------------------------------------------------------------------------------------------------
-- 001: user permission flags (one column per field of modGlobalVal.StructureUserPermission)
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[TBL_USER_PERMISSION] (
    [EMP_ID]               NVARCHAR(30) NOT NULL CONSTRAINT [PK_TBL_USER_PERMISSION] PRIMARY KEY,
    [P_ADMIN]              BIT NOT NULL DEFAULT 0,
    [P_SLIP_매출_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_매출_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_매출_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_매출_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_매입_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_매입_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_매입_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_매입_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_구매발주_VIEW] BIT NOT NULL DEFAULT 0,
    [P_SLIP_구매발주_ADD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_구매발주_MOD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_구매발주_DEL]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산의뢰_VIEW] BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산의뢰_ADD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산의뢰_MOD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산의뢰_DEL]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산완료_VIEW] BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산완료_ADD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산완료_MOD]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_생산완료_DEL]  BIT NOT NULL DEFAULT 0,
    [P_SLIP_반품_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_반품_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_반품_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_반품_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출고_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_출고_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출고_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출고_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_입금_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_입금_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_입금_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_입금_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출금_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_출금_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출금_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_출금_DEL]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_QCAS_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_SLIP_QCAS_ADD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_QCAS_MOD]      BIT NOT NULL DEFAULT 0,
    [P_SLIP_QCAS_DEL]      BIT NOT NULL DEFAULT 0,
    [P_BASE_INFO_VIEW]     BIT NOT NULL DEFAULT 0,
    [P_BASE_INFO_ADD]      BIT NOT NULL DEFAULT 0,
    [P_BASE_INFO_GDS_ADD]  BIT NOT NULL DEFAULT 0,
    [P_BASE_MECH_INFO_ADD] BIT NOT NULL DEFAULT 0,
    [P_BASE_MEIP_INFO_ADD] BIT NOT NULL DEFAULT 0,
    [P_REPORTVIEW]         BIT NOT NULL DEFAULT 0,
    [P_REPORTPRINT]        BIT NOT NULL DEFAULT 0,
    [P_IMPORT]             BIT NOT NULL DEFAULT 0,
    [P_EXPORT]             BIT NOT NULL DEFAULT 0
);

------------------------------------------------------------------------------------------------
-- 001: company block (one row; columns named like the CM* globals of modGlobalVal)
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[TBL_COMPANY_INFO] (
    [CMNAME]              NVARCHAR(100) NULL,   -- 법인명
    [CMNUM]               NVARCHAR(20)  NULL,   -- 사업자번호
    [CMOWNER]             NVARCHAR(50)  NULL,   -- 대표자
    [CMADDR]              NVARCHAR(200) NULL,   -- 본점주소
    [CMCONDITIONS]        NVARCHAR(50)  NULL,   -- 업태
    [CMTYPE]              NVARCHAR(50)  NULL,   -- 종목
    [CMTEL]               NVARCHAR(50)  NULL,   -- 대표전화
    [CMFAX]               NVARCHAR(50)  NULL,   -- 팩스번호
    [CMEMAIL]             NVARCHAR(100) NULL,
    [CMBANK]              NVARCHAR(100) NULL,   -- 사업자통장
    [CMREGKEY]            NVARCHAR(100) NULL,   -- 등록번호
    [CMREGSTATUS]         NVARCHAR(50)  NULL,   -- 등록상태
    [CMREGDATE]           NVARCHAR(50)  NULL,   -- 등록일자
    [SlipPaperTypeNumber] INT NOT NULL CONSTRAINT [DF_TBL_COMPANY_INFO_SlipPaper] DEFAULT 0  -- 0 A4, 1 B5, 2 B6
);

------------------------------------------------------------------------------------------------
-- 001: audit trail written by Add_Emp_His(empId, jobType, tableName, message, slipNo)
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[TBL_EMP_HIS] (
    [HIS_ID]    BIGINT         IDENTITY(1,1) NOT NULL CONSTRAINT [PK_TBL_EMP_HIS] PRIMARY KEY,
    [JOB_DT]    DATETIME       NOT NULL CONSTRAINT [DF_TBL_EMP_HIS_JOB_DT] DEFAULT GETDATE(),
    [EMP_ID]    NVARCHAR(30)   NULL,
    [JOB_TYPE]  NVARCHAR(50)   NULL,
    [JOB_TABLE] NVARCHAR(50)   NULL,
    [JOB_MEMO]  NVARCHAR(1000) NULL,
    [전표번호]  NVARCHAR(50)   NULL
);

------------------------------------------------------------------------------------------------
-- 001: masters and code lists
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[품목코드] (
    [품목코드]         NVARCHAR(50) NOT NULL CONSTRAINT [PK_품목코드] PRIMARY KEY,
    [품명]             NVARCHAR(50) NULL,
    [특징]             NVARCHAR(50) NULL,
    [단위]             NVARCHAR(50) NULL,
    [계정]             NVARCHAR(50) NULL,     -- 'P' 제품, 그 밖은 자재
    [그룹]             NVARCHAR(50) NULL,
    [item]             NVARCHAR(50) NULL,
    [구분1]            NVARCHAR(50) NULL,
    [구분2]            NVARCHAR(50) NULL,
    [구분3]            NVARCHAR(50) NULL,
    [U/P]              INT          NULL,
    [p/p]              INT          NULL,
    [생성일자]         DATETIME     NULL,
    [재고유무]         NVARCHAR(50) NULL,     -- 'v' 또는 NULL
    [단종여부]         NVARCHAR(50) NULL,     -- 'x' 또는 NULL
    [포장수량]         INT          NULL,
    [기초재고수량]     INT          NULL,
    [BOM_CODE]         BIT          NOT NULL CONSTRAINT [DF_품목코드_BOM_CODE] DEFAULT 0,
    [매입처]           NVARCHAR(50) NULL,
    [인증정보]         NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_인증정보] DEFAULT N'',
    [KS고효율인증번호] NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_KS] DEFAULT N'',
    [정격입력전류]     NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_정격입력전류] DEFAULT N'',
    [광효율]           NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_광효율] DEFAULT N'',
    [정격광속도]       NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_정격광속도] DEFAULT N'',
    [색온도]           NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_색온도] DEFAULT N'',
    [역률]             NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_역률] DEFAULT N'',
    [연색성]           NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_연색성] DEFAULT N'',
    [인증메모]         NVARCHAR(50) NOT NULL CONSTRAINT [DF_품목코드_인증메모] DEFAULT N''
);

-- Item attribute lists behind fmInfoGds' combos; a name entered twice is refused ("이미 저장된").
CREATE TABLE [dbo].[TBL_계정]   ([계정명]   NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_계정] PRIMARY KEY);
CREATE TABLE [dbo].[TBL_그룹]   ([그룹명]   NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_그룹] PRIMARY KEY);
CREATE TABLE [dbo].[TBL_아이템] ([아이템명] NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_아이템] PRIMARY KEY);
CREATE TABLE [dbo].[TBL_구분1]  ([구분1]    NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_구분1] PRIMARY KEY);
CREATE TABLE [dbo].[TBL_구분2]  ([구분2]    NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_구분2] PRIMARY KEY);
CREATE TABLE [dbo].[TBL_구분3]  ([구분3]    NVARCHAR(50) NOT NULL CONSTRAINT [PK_TBL_구분3] PRIMARY KEY);

-- Sales clients (001). 002 reads the same rows through the view [매출처] below.
CREATE TABLE [dbo].[매출처code] (
    [업체code]   NVARCHAR(50)  NOT NULL CONSTRAINT [PK_매출처code] PRIMARY KEY,
    [업체명]     NVARCHAR(100) NULL,
    [담당]       NVARCHAR(50)  NULL,
    [담당자]     NVARCHAR(50)  NULL,
    [대표자]     NVARCHAR(50)  NULL,
    [사업자번호] NVARCHAR(20)  NULL,
    [주민번호]   NVARCHAR(20)  NULL,
    [업태]       NVARCHAR(50)  NULL,
    [종목]       NVARCHAR(50)  NULL,
    [주소]       NVARCHAR(200) NULL,
    [전화]       NVARCHAR(50)  NULL,
    [팩스]       NVARCHAR(50)  NULL,
    [이메일]     NVARCHAR(100) NULL,
    [화물지]     NVARCHAR(100) NULL,
    [할인율]     DECIMAL(9,2)  NULL,
    [Vat]        DECIMAL(9,2)  NULL,
    [영업형태]   NVARCHAR(50)  NULL,
    [수금일]     NVARCHAR(50)  NULL,
    [수금조건]   NVARCHAR(50)  NULL,
    [거래여부]   NVARCHAR(10)  NULL,      -- NULL 거래중, 그 밖은 거래정지
    [출고정지]   NVARCHAR(10)  NULL,
    [더존코드]   NVARCHAR(20)  NULL,
    [업체등록일] DATETIME      NULL
);

-- Suppliers (001).
CREATE TABLE [dbo].[업체코드] (
    [업체코드]     NVARCHAR(50)  NOT NULL CONSTRAINT [PK_업체코드] PRIMARY KEY,
    [업체명]       NVARCHAR(100) NULL,
    [사업자번호]   NVARCHAR(20)  NULL,
    [대표자]       NVARCHAR(50)  NULL,
    [담당자]       NVARCHAR(50)  NULL,
    [주소]         NVARCHAR(200) NULL,
    [전화번호]     NVARCHAR(50)  NULL,
    [팩스]         NVARCHAR(50)  NULL,
    [결제코드]     NVARCHAR(20)  NULL,
    [결제일자]     NVARCHAR(50)  NULL,
    [계속거래]     NVARCHAR(10)  NULL,
    [출금계좌]     NVARCHAR(100) NULL,
    [부가세]       NVARCHAR(20)  NULL,
    [외부가공업체] NVARCHAR(10)  NULL,
    [더존코드]     NVARCHAR(20)  NULL
);

CREATE TABLE [dbo].[운송code] (
    [운송ID]   INT          NOT NULL CONSTRAINT [PK_운송code] PRIMARY KEY,   -- MAX+1 in the inserting batch
    [운송방법] NVARCHAR(50) NOT NULL CONSTRAINT [UQ_운송code_운송방법] UNIQUE
);
CREATE TABLE [dbo].[부서ID] (
    [부서id] NVARCHAR(50) NOT NULL CONSTRAINT [PK_부서ID] PRIMARY KEY,
    [부서명] NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[판매공제코드] (
    [종류ID]   NVARCHAR(10) NOT NULL CONSTRAINT [PK_판매공제코드] PRIMARY KEY,
    [공제종류] NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[공제종류CODE] (
    [공제종류ID] NVARCHAR(10) NOT NULL CONSTRAINT [PK_공제종류CODE] PRIMARY KEY,
    [공제종류]   NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[종류CODE] (
    [종류ID] NVARCHAR(10) NOT NULL CONSTRAINT [PK_종류CODE] PRIMARY KEY,
    [종류]   NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[반품코드] (
    [반품코드] NVARCHAR(10) NOT NULL CONSTRAINT [PK_반품코드] PRIMARY KEY,
    [반품종류] NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[QCAS_불량유형] (
    [불량유형] NVARCHAR(50) NOT NULL CONSTRAINT [PK_QCAS_불량유형] PRIMARY KEY
);
CREATE TABLE [dbo].[QCAS_처리방법] (
    [AS처리방법유형] NVARCHAR(50) NOT NULL CONSTRAINT [PK_QCAS_처리방법] PRIMARY KEY
);

CREATE TABLE [dbo].[TBL_현장] (
    [현장ID]     INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_TBL_현장] PRIMARY KEY,
    [현장명]     NVARCHAR(50)  NULL,
    [현장담당자] NVARCHAR(50)  NULL,
    [현장전화]   NVARCHAR(50)  NULL,
    [현장주소]   NVARCHAR(100) NULL,
    [현장비고]   NVARCHAR(100) NULL,
    [현장등록일] DATE          NULL,
    [매출처CODE] NVARCHAR(50)  NULL,
    [EMP_ID]     NVARCHAR(30)  NULL
);

-- Second client model used by the opening-receivable screen (CLIENT_DEAL_TYPE 0 공통, 1 매입처, 2 매출처, 3 소매).
CREATE TABLE [dbo].[TBL_CLIENT] (
    [CLIENT_ID]           INT           NOT NULL CONSTRAINT [PK_TBL_CLIENT] PRIMARY KEY,
    [CLIENT_DEAL_TYPE]    INT           NULL,
    [CLIENT_NAME_COMPANY] NVARCHAR(100) NULL
);
CREATE TABLE [dbo].[TBL_BASE_MISU] (
    [CLIENT_ID] INT           NOT NULL CONSTRAINT [PK_TBL_BASE_MISU] PRIMARY KEY,
    [MISU]      DECIMAL(18,0) NOT NULL CONSTRAINT [DF_TBL_BASE_MISU_MISU] DEFAULT 0
);
CREATE TABLE [dbo].[TBL_CURRENT_MISU] (
    [CLIENT_ID] INT           NOT NULL CONSTRAINT [PK_TBL_CURRENT_MISU] PRIMARY KEY,
    [MISU]      DECIMAL(18,0) NOT NULL CONSTRAINT [DF_TBL_CURRENT_MISU_MISU] DEFAULT 0
);

-- Month-closing stock: 전월수량 is the stock carried into 작업년월 ('yyyy-MM').
CREATE TABLE [dbo].[TBL_GDS_마감재고] (
    [작업년월] NVARCHAR(7)   NOT NULL,
    [품목코드] NVARCHAR(50)  NOT NULL,
    [전월수량] DECIMAL(18,0) NOT NULL CONSTRAINT [DF_TBL_GDS_마감재고_전월수량] DEFAULT 0,
    CONSTRAINT [PK_TBL_GDS_마감재고] PRIMARY KEY ([작업년월], [품목코드])
);
CREATE TABLE [dbo].[TBL_GDS_마감재고_자재] (
    [작업년월] NVARCHAR(7)   NOT NULL,
    [품목코드] NVARCHAR(50)  NOT NULL,
    [전월수량] DECIMAL(18,0) NOT NULL CONSTRAINT [DF_TBL_GDS_마감재고_자재_전월수량] DEFAULT 0,
    CONSTRAINT [PK_TBL_GDS_마감재고_자재] PRIMARY KEY ([작업년월], [품목코드])
);

------------------------------------------------------------------------------------------------
-- 001: slips. Slip numbers are made in the saving batch ('yyMM' + sequence, 'd' prefix for the
-- deductions) and are primary keys; detail lines get their subkey from the server.
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[sale] (
    [sale no]            NVARCHAR(50)  NOT NULL CONSTRAINT [PK_sale] PRIMARY KEY,
    [업체code]           NVARCHAR(50)  NULL,
    [현장code]           NVARCHAR(50)  NULL,
    [일자]               DATETIME      NULL,
    [운송ID]             INT           NULL,
    [생산의뢰 Number]    NVARCHAR(50)  NULL,
    [emp_id]             NVARCHAR(30)  NULL,
    [emp_id_modify]      NVARCHAR(30)  NULL,
    [output_bill_remark] NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[sale-sub] (
    [subkey]         INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_sale-sub] PRIMARY KEY,
    [sale no]        NVARCHAR(50)  NOT NULL,
    [code]           NVARCHAR(50)  NULL,
    [수량]           INT           NULL,
    [단가]           INT           NULL,
    [기본할인단가]   INT           NULL,
    [remarks]        NVARCHAR(100) NULL,
    [output_remarks] NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[return] (
    [return no] NVARCHAR(50)  NOT NULL CONSTRAINT [PK_return] PRIMARY KEY,
    [일자]      DATETIME      NULL,
    [업체code]  NVARCHAR(50)  NULL,
    [비고]      NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[return-sub] (
    [subkey]    INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_return-sub] PRIMARY KEY,
    [return no] NVARCHAR(50)  NOT NULL,
    [품목 code] NVARCHAR(50)  NULL,
    [반품코드]  NVARCHAR(10)  NULL,
    [수량]      INT           NULL,
    [단가]      INT           NULL,
    [비고]      NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[buy] (
    [Serial No]  NVARCHAR(50)  NOT NULL CONSTRAINT [PK_buy] PRIMARY KEY,
    [구매일]     DATETIME      NULL,
    [구입처code] NVARCHAR(50)  NULL,
    [비고]       NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[buy-sub] (
    [subkey]    INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_buy-sub] PRIMARY KEY,
    [Serial No] NVARCHAR(50)  NOT NULL,
    [품목코드]  NVARCHAR(50)  NULL,
    [구입량]    INT           NULL,
    [구입단가]  INT           NULL,
    [Remark]    NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[col-main] (
    [Col No]     NVARCHAR(50)  NOT NULL CONSTRAINT [PK_col-main] PRIMARY KEY,
    [수금일]     DATETIME      NULL,
    [매출처코드] NVARCHAR(50)  NULL,
    [비고]       NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[col-sub] (
    [subkey]   INT          IDENTITY(1,1) NOT NULL CONSTRAINT [PK_col-sub] PRIMARY KEY,
    [Col No]   NVARCHAR(50) NOT NULL,
    [종류ID]   NVARCHAR(10) NULL,
    [금액]     MONEY        NULL,
    [만기일]   DATETIME     NULL,
    [은행]     NVARCHAR(50) NULL,
    [지점]     NVARCHAR(50) NULL,
    [발행자]   NVARCHAR(50) NULL,
    [어음번호] NVARCHAR(50) NULL
);

CREATE TABLE [dbo].[pay-main] (
    [Pay No]   NVARCHAR(50)  NOT NULL CONSTRAINT [PK_pay-main] PRIMARY KEY,
    [지불일]   DATETIME      NULL,
    [업체코드] NVARCHAR(50)  NULL,
    [비고]     NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[pay-sub] (
    [subkey]   INT          IDENTITY(1,1) NOT NULL CONSTRAINT [PK_pay-sub] PRIMARY KEY,
    [Pay No]   NVARCHAR(50) NOT NULL,
    [종류]     NVARCHAR(10) NULL,
    [지불액]   MONEY        NULL,
    [어음번호] NVARCHAR(50) NULL
);

CREATE TABLE [dbo].[구매발주] (
    [주문번호] NVARCHAR(50)  NOT NULL CONSTRAINT [PK_구매발주] PRIMARY KEY,
    [주문일자] DATETIME      NULL,
    [업체코드] NVARCHAR(50)  NULL,
    [현장명]   NVARCHAR(50)  NULL,
    [배송지]   NVARCHAR(100) NULL,
    [납기]     NVARCHAR(50)  NULL,
    [작성자]   NVARCHAR(50)  NULL
);
CREATE TABLE [dbo].[구매발주-SUB] (
    [subkey]   INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_구매발주-SUB] PRIMARY KEY,
    [주문번호] NVARCHAR(50)  NOT NULL,
    [code]     NVARCHAR(50)  NULL,
    [수량]     INT           NULL,
    [비고]     NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[생산의뢰] (
    [Number]      NVARCHAR(50)  NOT NULL CONSTRAINT [PK_생산의뢰] PRIMARY KEY,
    [작성일자]    DATETIME      NULL,
    [작성일시]    DATETIME      NULL,
    [업체code]    NVARCHAR(50)  NULL,
    [현장명]      NVARCHAR(50)  NULL,
    [담당자/TEL]  NVARCHAR(100) NULL,
    [납기]        NVARCHAR(50)  NULL,
    [작성자]      NVARCHAR(50)  NULL
);
CREATE TABLE [dbo].[생산의뢰-sub] (
    [subkey] INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_생산의뢰-sub] PRIMARY KEY,
    [Number] NVARCHAR(50)  NOT NULL,
    [code]   NVARCHAR(50)  NULL,
    [수량]   INT           NULL,
    [비고]   NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[생산] (
    [Serial No]        NVARCHAR(50) NOT NULL CONSTRAINT [PK_생산] PRIMARY KEY,
    [생산일]           DATETIME     NULL,
    [생산의뢰전표번호] NVARCHAR(50) NULL,
    [부서ID]           NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[생산-sub] (
    [subkey]    INT           IDENTITY(1,1) NOT NULL CONSTRAINT [PK_생산-sub] PRIMARY KEY,
    [Serial No] NVARCHAR(50)  NOT NULL,
    [품목코드]  NVARCHAR(50)  NULL,
    [의뢰량]    INT           NULL,
    [생산량]    INT           NULL,
    [특이사항]  NVARCHAR(100) NULL,
    [비고]      NVARCHAR(100) NULL
);

CREATE TABLE [dbo].[EBT사용] (
    [일련번호] NVARCHAR(50) NOT NULL CONSTRAINT [PK_EBT사용] PRIMARY KEY,
    [사용일]   DATETIME     NULL,
    [부서ID]   NVARCHAR(50) NULL
);
CREATE TABLE [dbo].[ebt사용-sub] (
    [subkey]   INT          IDENTITY(1,1) NOT NULL CONSTRAINT [PK_ebt사용-sub] PRIMARY KEY,
    [일련번호] NVARCHAR(50) NOT NULL,
    [품목코드] NVARCHAR(50) NULL,
    [사용량]   INT          NULL,
    [비고]     NVARCHAR(50) NULL
);

CREATE TABLE [dbo].[판매공제] (
    [공제 NO]    NVARCHAR(50)  NOT NULL CONSTRAINT [PK_판매공제] PRIMARY KEY,
    [일자]       DATETIME      NULL,
    [매출처코드] NVARCHAR(50)  NULL,
    [종류ID]     NVARCHAR(10)  NULL,
    [공제액]     INT           NULL,
    [비고]       NVARCHAR(200) NULL
);
CREATE TABLE [dbo].[구매공제] (
    [공제 ID]  NVARCHAR(50)  NOT NULL CONSTRAINT [PK_구매공제] PRIMARY KEY,
    [업체코드] NVARCHAR(50)  NULL,
    [공제일]   DATETIME      NULL,
    [공제종류] NVARCHAR(10)  NULL,
    [공제액]   INT           NULL,
    [비고]     NVARCHAR(200) NULL
);

-- A/S receipts. 처리상태 1 처리중, 2 완료, 3 취소, 4 고객과실; 팩스전송 0/1.
CREATE TABLE [dbo].[QCAS] (
    [AS접수전표번호]         NVARCHAR(50)  NOT NULL CONSTRAINT [PK_QCAS] PRIMARY KEY,
    [emp_id]                 NVARCHAR(30)  NULL,
    [접수일시]               DATETIME      NULL,
    [매출처코드]             NVARCHAR(50)  NULL,
    [매출처명]               NVARCHAR(50)  NULL,
    [품목코드]               NVARCHAR(50)  NULL,
    [품명]                   NVARCHAR(50)  NULL,
    [접수불량유형]           NVARCHAR(50)  NULL,
    [접수불량유형기타]       NVARCHAR(100) NULL,
    [납품일자]               DATE          NULL,
    [납품수량]               INT           NULL,
    [접수불량수량]           INT           NULL,
    [현장담당자]             NVARCHAR(50)  NULL,
    [연락처]                 NVARCHAR(50)  NULL,
    [현장주소]               NVARCHAR(100) NULL,
    [추정불량원인업체]       NVARCHAR(50)  NULL,
    [추정불량원인업체담당자] NVARCHAR(50)  NULL,
    [추정불량원인업체전화]   NVARCHAR(50)  NULL,
    [추정불량원인업체팩스]   NVARCHAR(50)  NULL,
    [접수비고]               NVARCHAR(100) NULL,
    [처리상태]               INT           NULL,
    [팩스전송]               INT           NULL,
    [처리일시]               DATETIME      NULL,
    [AS처리방법]             NVARCHAR(50)  NULL,
    [확정불량원인업체]       NVARCHAR(50)  NULL,
    [처리불량유형]           NVARCHAR(50)  NULL,
    [처리불량유형기타]       NVARCHAR(100) NULL,
    [처리불량수량]           INT           NULL,
    [처리업체]               NVARCHAR(50)  NULL,
    [처리비용]               MONEY         NULL,
    [처리비고]               NVARCHAR(100) NULL,
    [처리업체담당자]         NVARCHAR(50)  NULL,
    [처리업체전화번호]       NVARCHAR(50)  NULL
);

------------------------------------------------------------------------------------------------
-- 002: 업무지원 (support) tables. 회사Id is a plain number; ids are bigint identities unless
-- the rows are seed data only.
------------------------------------------------------------------------------------------------
CREATE TABLE [dbo].[Supp조직] (
    [Id]         BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Supp조직] PRIMARY KEY,
    [회사Id]     BIGINT        NOT NULL,
    [상위조직Id] BIGINT        NULL,
    [조직코드]   NVARCHAR(32)  NOT NULL,
    [조직명]     NVARCHAR(100) NOT NULL,
    [정렬순서]   INT           NOT NULL CONSTRAINT [DF_Supp조직_정렬순서] DEFAULT 0,
    [사용여부]   BIT           NOT NULL CONSTRAINT [DF_Supp조직_사용여부] DEFAULT 1,
    [수정일시]   DATETIME2     NULL
);

CREATE TABLE [dbo].[Supp직원] (
    [Id]           BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Supp직원] PRIMARY KEY,
    [회사Id]       BIGINT        NOT NULL,
    [조직Id]       BIGINT        NULL,
    [직원번호]     NVARCHAR(10)  NULL,
    [이름]         NVARCHAR(50)  NOT NULL,
    [표시직책]     NVARCHAR(50)  NULL,
    [재직상태]     NVARCHAR(20)  NOT NULL CONSTRAINT [DF_Supp직원_재직상태] DEFAULT N'Active',  -- Active / Leave / Retired
    [입사일]       DATE          NULL,
    [ErpEmpId]     NVARCHAR(30)  NULL,
    [사용여부]     BIT           NOT NULL CONSTRAINT [DF_Supp직원_사용여부] DEFAULT 1,
    [연차적용제외] BIT           NOT NULL CONSTRAINT [DF_Supp직원_연차적용제외] DEFAULT 0,
    [수정일시]     DATETIME2     NULL
);

CREATE TABLE [dbo].[Supp발령] (
    [Id]       BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Supp발령] PRIMARY KEY,
    [회사Id]   BIGINT        NOT NULL,
    [직원Id]   BIGINT        NOT NULL,
    [조직Id]   BIGINT        NULL,
    [시작일]   DATE          NOT NULL,
    [종료일]   DATE          NULL,
    [발령유형] NVARCHAR(20)  NULL,      -- 초기 / 배치 / 전보
    [비고]     NVARCHAR(200) NULL,
    [수정일시] DATETIME2     NULL
);

CREATE TABLE [dbo].[Supp역할] (
    [Id]       BIGINT       NOT NULL CONSTRAINT [PK_Supp역할] PRIMARY KEY,
    [회사Id]   BIGINT       NOT NULL,
    [역할코드] NVARCHAR(32) NOT NULL,   -- DevAdmin / Manager / Exec / Lead / Employee
    [역할명]   NVARCHAR(50) NULL,
    [사용여부] BIT          NOT NULL CONSTRAINT [DF_Supp역할_사용여부] DEFAULT 1
);

CREATE TABLE [dbo].[Supp역할권한] (
    [역할Id] BIGINT       NOT NULL,
    [권한키] NVARCHAR(64) NOT NULL,
    CONSTRAINT [PK_Supp역할권한] PRIMARY KEY ([역할Id], [권한키])
);

CREATE TABLE [dbo].[Supp직원역할] (
    [직원Id] BIGINT NOT NULL,
    [역할Id] BIGINT NOT NULL,
    CONSTRAINT [PK_Supp직원역할] PRIMARY KEY ([직원Id], [역할Id])
);

CREATE TABLE [dbo].[Supp모듈설정] (
    [회사Id]   BIGINT       NOT NULL,
    [모듈Id]   NVARCHAR(32) NOT NULL,
    [사용여부] BIT          NOT NULL CONSTRAINT [DF_Supp모듈설정_사용여부] DEFAULT 1,
    CONSTRAINT [PK_Supp모듈설정] PRIMARY KEY ([회사Id], [모듈Id])
);

CREATE TABLE [dbo].[Supp거래처] (
    [Id]          BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Supp거래처] PRIMARY KEY,
    [회사Id]      BIGINT        NOT NULL,
    [Erp업체코드] NVARCHAR(32)  NOT NULL,
    [거래처명]    NVARCHAR(100) NULL,
    [현재직원Id]  BIGINT        NULL,
    [사용여부]    BIT           NOT NULL CONSTRAINT [DF_Supp거래처_사용여부] DEFAULT 1,
    [수정일시]    DATETIME2     NULL
);

CREATE TABLE [dbo].[Supp거래처담당이력] (
    [Id]       BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_Supp거래처담당이력] PRIMARY KEY,
    [회사Id]   BIGINT        NOT NULL,
    [거래처Id] BIGINT        NOT NULL,
    [직원Id]   BIGINT        NULL,
    [담당코드] NVARCHAR(32)  NULL,
    [시작일]   DATE          NOT NULL,
    [종료일]   DATE          NULL,
    [변경유형] NVARCHAR(20)  NULL,      -- 지정 / 변경 / 해제
    [비고]     NVARCHAR(200) NULL,
    [수정일시] DATETIME2     NULL
);

CREATE TABLE [dbo].[SuppAtt정책] (
    [Id]           BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt정책] PRIMARY KEY,
    [회사Id]       BIGINT        NOT NULL,
    [적용시작일]   DATE          NOT NULL,
    [근무제코드]   NVARCHAR(20)  NOT NULL,   -- Days4 / Days4_5 / Days5 / Custom
    [주근무일수]   DECIMAL(4,2)  NOT NULL,
    [기본출근시각] TIME          NULL,
    [기본퇴근시각] TIME          NULL,
    [점심시작시각] TIME          NULL,
    [점심종료시각] TIME          NULL,
    [사용여부]     BIT           NOT NULL CONSTRAINT [DF_SuppAtt정책_사용여부] DEFAULT 1,
    [비고]         NVARCHAR(500) NULL,
    [수정일시]     DATETIME2     NULL
);

CREATE TABLE [dbo].[SuppAtt종류환산] (
    [Id]       BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt종류환산] PRIMARY KEY,
    [정책Id]   BIGINT        NOT NULL,
    [종류코드] NVARCHAR(32)  NOT NULL,
    [종류명]   NVARCHAR(50)  NOT NULL,
    [일수환산] DECIMAL(9,3)  NOT NULL,
    [정렬순서] INT           NOT NULL CONSTRAINT [DF_SuppAtt종류환산_정렬순서] DEFAULT 0,
    [사용여부] BIT           NOT NULL CONSTRAINT [DF_SuppAtt종류환산_사용여부] DEFAULT 1
);

CREATE TABLE [dbo].[SuppAtt부여구간] (
    [Id]         BIGINT       IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt부여구간] PRIMARY KEY,
    [정책Id]     BIGINT       NOT NULL,
    [근속시작년] INT          NOT NULL,
    [근속종료년] INT          NULL,      -- NULL: no upper bound
    [부여일수]   DECIMAL(9,3) NOT NULL,
    [정렬순서]   INT          NOT NULL CONSTRAINT [DF_SuppAtt부여구간_정렬순서] DEFAULT 0
);

CREATE TABLE [dbo].[SuppAtt연도부여] (
    [Id]           BIGINT        IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt연도부여] PRIMARY KEY,
    [회사Id]       BIGINT        NOT NULL,
    [직원Id]       BIGINT        NOT NULL,
    [연도]         INT           NOT NULL,
    [부여일수]     DECIMAL(9,3)  NOT NULL CONSTRAINT [DF_SuppAtt연도부여_부여일수] DEFAULT 0,
    [추가부여일수] DECIMAL(9,3)  NOT NULL CONSTRAINT [DF_SuppAtt연도부여_추가부여일수] DEFAULT 0,
    [이월일수]     DECIMAL(9,3)  NOT NULL CONSTRAINT [DF_SuppAtt연도부여_이월일수] DEFAULT 0,
    [비고]         NVARCHAR(500) NULL,
    [수정일시]     DATETIME2     NULL,
    CONSTRAINT [UQ_SuppAtt연도부여] UNIQUE ([직원Id], [연도])
);

CREATE TABLE [dbo].[SuppAtt신청] (
    [Id]           BIGINT         IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt신청] PRIMARY KEY,
    [회사Id]       BIGINT         NOT NULL,
    [직원Id]       BIGINT         NOT NULL,
    [상태]         NVARCHAR(20)   NOT NULL,   -- Draft / Submitted / Confirmed / Rejected / Cancelled / CancelSubmitted / PartialCancelled
    [종류코드]     NVARCHAR(32)   NULL,
    [종류명]       NVARCHAR(50)   NULL,
    [일수]         DECIMAL(9,3)   NULL,
    [시작일시]     DATETIME       NULL,
    [종료일시]     DATETIME       NULL,
    [기간표기]     NVARCHAR(200)  NULL,
    [사유]         NVARCHAR(500)  NULL,
    [제출일]       DATE           NULL,
    [조직명소냅]   NVARCHAR(100)  NULL,
    [이름스냅]     NVARCHAR(50)   NULL,
    [사용Id]       BIGINT         NULL,
    [비고]         NVARCHAR(1000) NULL CONSTRAINT [DF_SuppAtt신청_비고] DEFAULT N'',
    [등록일시]     DATETIME2      NOT NULL CONSTRAINT [DF_SuppAtt신청_등록일시] DEFAULT SYSUTCDATETIME(),
    [확정일시]     DATETIME2      NULL,
    [확정직원Id]   BIGINT         NULL,
    [취소사유]     NVARCHAR(500)  NULL,
    [취소비고]     NVARCHAR(500)  NULL,
    [취소시작일]   DATE           NULL,
    [취소확정일시] DATETIME2      NULL,
    [수정일시]     DATETIME2      NULL
);

CREATE TABLE [dbo].[SuppAtt사용] (
    [Id]       BIGINT         IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt사용] PRIMARY KEY,
    [회사Id]   BIGINT         NOT NULL,
    [직원Id]   BIGINT         NOT NULL,
    [사용일]   DATE           NOT NULL,
    [종류코드] NVARCHAR(32)   NULL,
    [종류명]   NVARCHAR(50)   NULL,
    [일수]     DECIMAL(9,3)   NOT NULL,
    [비고]     NVARCHAR(1000) NULL,
    [신청Id]   BIGINT         NULL,
    [잔여차감] BIT            NOT NULL CONSTRAINT [DF_SuppAtt사용_잔여차감] DEFAULT 1,
    [취소여부] BIT            NOT NULL CONSTRAINT [DF_SuppAtt사용_취소여부] DEFAULT 0
);

CREATE TABLE [dbo].[SuppAtt신청날짜정정이력] (
    [Id]           BIGINT         IDENTITY(1,1) NOT NULL CONSTRAINT [PK_SuppAtt신청날짜정정이력] PRIMARY KEY,
    [회사Id]       BIGINT         NOT NULL,
    [신청Id]       BIGINT         NOT NULL,
    [정정직원Id]   BIGINT         NULL,
    [정정일시]     DATETIME2      NOT NULL CONSTRAINT [DF_SuppAtt신청날짜정정이력_정정일시] DEFAULT SYSUTCDATETIME(),
    [이전시작일시] DATETIME       NULL,
    [이전종료일시] DATETIME       NULL,
    [이전일수]     DECIMAL(9,3)   NULL,
    [이전기간표기] NVARCHAR(200)  NULL,
    [이후시작일시] DATETIME       NULL,
    [이후종료일시] DATETIME       NULL,
    [이후일수]     DECIMAL(9,3)   NULL,
    [이후기간표기] NVARCHAR(200)  NULL,
    [이전종류코드] NVARCHAR(32)   NULL,
    [이전종류명]   NVARCHAR(50)   NULL,
    [이후종류코드] NVARCHAR(32)   NULL,
    [이후종류명]   NVARCHAR(50)   NULL,
    [이전사유]     NVARCHAR(500)  NULL,
    [이후사유]     NVARCHAR(500)  NULL,
    [정정사유]     NVARCHAR(500)  NULL,
    [비고]         NVARCHAR(1000) NULL
);

GO

------------------------------------------------------------------------------------------------
-- 002 reads 001's sales clients as dbo.[매출처] with its own column names.
------------------------------------------------------------------------------------------------
CREATE VIEW [dbo].[매출처]
AS
SELECT
    [업체code]   AS [매출처코드],
    [업체명],
    [담당],
    [담당자],
    [대표자],
    [전화],
    [사업자번호],
    [거래여부],
    [출고정지]
FROM [dbo].[매출처code];
GO

------------------------------------------------------------------------------------------------
-- 001 fmGdsStockYearMonthHistory: per item and month of @iResultYear the opening stock, the
-- movements (생산 production completed, 구매 purchases, 반품 sales returns, 판매 sales, 외주
-- 사급자재 used), the closing stock and its value at the item's [p/p] price. The year opens with
-- the month-closing stock stored for 'yyyy-01' (products and materials); each later month opens
-- with the previous month's closing. 전재고/현재고/재고금액 are the year's opening and closing.
------------------------------------------------------------------------------------------------
CREATE FUNCTION [dbo].[재고수불_연간월별전체] (@iResultYear NVARCHAR(4))
RETURNS TABLE
AS
RETURN
(
    SELECT
        품목.[item]     AS [ITEM],
        품목.[품목코드] AS [품목코드],
        품목.[품명]     AS [품명],
        품목.[계정]     AS [계정],
        품목.[그룹]     AS [그룹],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[1월전누계], 0) AS [1월시작재고],
        ISNULL(수불.[1월생산], 0) AS [1월생산],
        ISNULL(수불.[1월구매], 0) AS [1월구매],
        ISNULL(수불.[1월반품], 0) AS [1월반품],
        ISNULL(수불.[1월판매], 0) AS [1월판매],
        ISNULL(수불.[1월외주], 0) AS [1월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[1월누계], 0) AS [1월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[1월누계], 0)) * ISNULL(품목.[p/p], 0) AS [1월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[2월전누계], 0) AS [2월시작재고],
        ISNULL(수불.[2월생산], 0) AS [2월생산],
        ISNULL(수불.[2월구매], 0) AS [2월구매],
        ISNULL(수불.[2월반품], 0) AS [2월반품],
        ISNULL(수불.[2월판매], 0) AS [2월판매],
        ISNULL(수불.[2월외주], 0) AS [2월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[2월누계], 0) AS [2월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[2월누계], 0)) * ISNULL(품목.[p/p], 0) AS [2월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[3월전누계], 0) AS [3월시작재고],
        ISNULL(수불.[3월생산], 0) AS [3월생산],
        ISNULL(수불.[3월구매], 0) AS [3월구매],
        ISNULL(수불.[3월반품], 0) AS [3월반품],
        ISNULL(수불.[3월판매], 0) AS [3월판매],
        ISNULL(수불.[3월외주], 0) AS [3월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[3월누계], 0) AS [3월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[3월누계], 0)) * ISNULL(품목.[p/p], 0) AS [3월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[4월전누계], 0) AS [4월시작재고],
        ISNULL(수불.[4월생산], 0) AS [4월생산],
        ISNULL(수불.[4월구매], 0) AS [4월구매],
        ISNULL(수불.[4월반품], 0) AS [4월반품],
        ISNULL(수불.[4월판매], 0) AS [4월판매],
        ISNULL(수불.[4월외주], 0) AS [4월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[4월누계], 0) AS [4월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[4월누계], 0)) * ISNULL(품목.[p/p], 0) AS [4월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[5월전누계], 0) AS [5월시작재고],
        ISNULL(수불.[5월생산], 0) AS [5월생산],
        ISNULL(수불.[5월구매], 0) AS [5월구매],
        ISNULL(수불.[5월반품], 0) AS [5월반품],
        ISNULL(수불.[5월판매], 0) AS [5월판매],
        ISNULL(수불.[5월외주], 0) AS [5월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[5월누계], 0) AS [5월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[5월누계], 0)) * ISNULL(품목.[p/p], 0) AS [5월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[6월전누계], 0) AS [6월시작재고],
        ISNULL(수불.[6월생산], 0) AS [6월생산],
        ISNULL(수불.[6월구매], 0) AS [6월구매],
        ISNULL(수불.[6월반품], 0) AS [6월반품],
        ISNULL(수불.[6월판매], 0) AS [6월판매],
        ISNULL(수불.[6월외주], 0) AS [6월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[6월누계], 0) AS [6월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[6월누계], 0)) * ISNULL(품목.[p/p], 0) AS [6월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[7월전누계], 0) AS [7월시작재고],
        ISNULL(수불.[7월생산], 0) AS [7월생산],
        ISNULL(수불.[7월구매], 0) AS [7월구매],
        ISNULL(수불.[7월반품], 0) AS [7월반품],
        ISNULL(수불.[7월판매], 0) AS [7월판매],
        ISNULL(수불.[7월외주], 0) AS [7월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[7월누계], 0) AS [7월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[7월누계], 0)) * ISNULL(품목.[p/p], 0) AS [7월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[8월전누계], 0) AS [8월시작재고],
        ISNULL(수불.[8월생산], 0) AS [8월생산],
        ISNULL(수불.[8월구매], 0) AS [8월구매],
        ISNULL(수불.[8월반품], 0) AS [8월반품],
        ISNULL(수불.[8월판매], 0) AS [8월판매],
        ISNULL(수불.[8월외주], 0) AS [8월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[8월누계], 0) AS [8월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[8월누계], 0)) * ISNULL(품목.[p/p], 0) AS [8월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[9월전누계], 0) AS [9월시작재고],
        ISNULL(수불.[9월생산], 0) AS [9월생산],
        ISNULL(수불.[9월구매], 0) AS [9월구매],
        ISNULL(수불.[9월반품], 0) AS [9월반품],
        ISNULL(수불.[9월판매], 0) AS [9월판매],
        ISNULL(수불.[9월외주], 0) AS [9월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[9월누계], 0) AS [9월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[9월누계], 0)) * ISNULL(품목.[p/p], 0) AS [9월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[10월전누계], 0) AS [10월시작재고],
        ISNULL(수불.[10월생산], 0) AS [10월생산],
        ISNULL(수불.[10월구매], 0) AS [10월구매],
        ISNULL(수불.[10월반품], 0) AS [10월반품],
        ISNULL(수불.[10월판매], 0) AS [10월판매],
        ISNULL(수불.[10월외주], 0) AS [10월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[10월누계], 0) AS [10월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[10월누계], 0)) * ISNULL(품목.[p/p], 0) AS [10월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[11월전누계], 0) AS [11월시작재고],
        ISNULL(수불.[11월생산], 0) AS [11월생산],
        ISNULL(수불.[11월구매], 0) AS [11월구매],
        ISNULL(수불.[11월반품], 0) AS [11월반품],
        ISNULL(수불.[11월판매], 0) AS [11월판매],
        ISNULL(수불.[11월외주], 0) AS [11월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[11월누계], 0) AS [11월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[11월누계], 0)) * ISNULL(품목.[p/p], 0) AS [11월재고금액],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[12월전누계], 0) AS [12월시작재고],
        ISNULL(수불.[12월생산], 0) AS [12월생산],
        ISNULL(수불.[12월구매], 0) AS [12월구매],
        ISNULL(수불.[12월반품], 0) AS [12월반품],
        ISNULL(수불.[12월판매], 0) AS [12월판매],
        ISNULL(수불.[12월외주], 0) AS [12월외주],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[12월누계], 0) AS [12월마감재고수량],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[12월누계], 0)) * ISNULL(품목.[p/p], 0) AS [12월재고금액],
        ISNULL(기초.[수량], 0) AS [전재고],
        ISNULL(기초.[수량], 0) + ISNULL(수불.[12월누계], 0) AS [현재고],
        (ISNULL(기초.[수량], 0) + ISNULL(수불.[12월누계], 0)) * ISNULL(품목.[p/p], 0) AS [재고금액]
    FROM
        [dbo].[품목코드] AS 품목
        LEFT JOIN
        (
            SELECT 마감.[품목코드], SUM(마감.[전월수량]) AS [수량]
            FROM
            (
                SELECT [품목코드], [전월수량] FROM [dbo].[TBL_GDS_마감재고]      WHERE [작업년월] = @iResultYear + N'-01'
                UNION ALL
                SELECT [품목코드], [전월수량] FROM [dbo].[TBL_GDS_마감재고_자재] WHERE [작업년월] = @iResultYear + N'-01'
            ) AS 마감
            GROUP BY 마감.[품목코드]
        ) AS 기초
        ON 기초.[품목코드] = 품목.[품목코드]
        LEFT JOIN
        (
            SELECT
                이동.[품목코드],
                SUM(CASE WHEN 이동.[월] = 1 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [1월생산],
                SUM(CASE WHEN 이동.[월] = 1 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [1월구매],
                SUM(CASE WHEN 이동.[월] = 1 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [1월반품],
                SUM(CASE WHEN 이동.[월] = 1 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [1월판매],
                SUM(CASE WHEN 이동.[월] = 1 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [1월외주],
                SUM(CASE WHEN 이동.[월] < 1 THEN 이동.[증감] ELSE 0 END) AS [1월전누계],
                SUM(CASE WHEN 이동.[월] <= 1 THEN 이동.[증감] ELSE 0 END) AS [1월누계],
                SUM(CASE WHEN 이동.[월] = 2 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [2월생산],
                SUM(CASE WHEN 이동.[월] = 2 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [2월구매],
                SUM(CASE WHEN 이동.[월] = 2 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [2월반품],
                SUM(CASE WHEN 이동.[월] = 2 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [2월판매],
                SUM(CASE WHEN 이동.[월] = 2 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [2월외주],
                SUM(CASE WHEN 이동.[월] < 2 THEN 이동.[증감] ELSE 0 END) AS [2월전누계],
                SUM(CASE WHEN 이동.[월] <= 2 THEN 이동.[증감] ELSE 0 END) AS [2월누계],
                SUM(CASE WHEN 이동.[월] = 3 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [3월생산],
                SUM(CASE WHEN 이동.[월] = 3 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [3월구매],
                SUM(CASE WHEN 이동.[월] = 3 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [3월반품],
                SUM(CASE WHEN 이동.[월] = 3 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [3월판매],
                SUM(CASE WHEN 이동.[월] = 3 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [3월외주],
                SUM(CASE WHEN 이동.[월] < 3 THEN 이동.[증감] ELSE 0 END) AS [3월전누계],
                SUM(CASE WHEN 이동.[월] <= 3 THEN 이동.[증감] ELSE 0 END) AS [3월누계],
                SUM(CASE WHEN 이동.[월] = 4 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [4월생산],
                SUM(CASE WHEN 이동.[월] = 4 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [4월구매],
                SUM(CASE WHEN 이동.[월] = 4 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [4월반품],
                SUM(CASE WHEN 이동.[월] = 4 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [4월판매],
                SUM(CASE WHEN 이동.[월] = 4 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [4월외주],
                SUM(CASE WHEN 이동.[월] < 4 THEN 이동.[증감] ELSE 0 END) AS [4월전누계],
                SUM(CASE WHEN 이동.[월] <= 4 THEN 이동.[증감] ELSE 0 END) AS [4월누계],
                SUM(CASE WHEN 이동.[월] = 5 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [5월생산],
                SUM(CASE WHEN 이동.[월] = 5 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [5월구매],
                SUM(CASE WHEN 이동.[월] = 5 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [5월반품],
                SUM(CASE WHEN 이동.[월] = 5 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [5월판매],
                SUM(CASE WHEN 이동.[월] = 5 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [5월외주],
                SUM(CASE WHEN 이동.[월] < 5 THEN 이동.[증감] ELSE 0 END) AS [5월전누계],
                SUM(CASE WHEN 이동.[월] <= 5 THEN 이동.[증감] ELSE 0 END) AS [5월누계],
                SUM(CASE WHEN 이동.[월] = 6 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [6월생산],
                SUM(CASE WHEN 이동.[월] = 6 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [6월구매],
                SUM(CASE WHEN 이동.[월] = 6 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [6월반품],
                SUM(CASE WHEN 이동.[월] = 6 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [6월판매],
                SUM(CASE WHEN 이동.[월] = 6 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [6월외주],
                SUM(CASE WHEN 이동.[월] < 6 THEN 이동.[증감] ELSE 0 END) AS [6월전누계],
                SUM(CASE WHEN 이동.[월] <= 6 THEN 이동.[증감] ELSE 0 END) AS [6월누계],
                SUM(CASE WHEN 이동.[월] = 7 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [7월생산],
                SUM(CASE WHEN 이동.[월] = 7 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [7월구매],
                SUM(CASE WHEN 이동.[월] = 7 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [7월반품],
                SUM(CASE WHEN 이동.[월] = 7 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [7월판매],
                SUM(CASE WHEN 이동.[월] = 7 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [7월외주],
                SUM(CASE WHEN 이동.[월] < 7 THEN 이동.[증감] ELSE 0 END) AS [7월전누계],
                SUM(CASE WHEN 이동.[월] <= 7 THEN 이동.[증감] ELSE 0 END) AS [7월누계],
                SUM(CASE WHEN 이동.[월] = 8 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [8월생산],
                SUM(CASE WHEN 이동.[월] = 8 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [8월구매],
                SUM(CASE WHEN 이동.[월] = 8 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [8월반품],
                SUM(CASE WHEN 이동.[월] = 8 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [8월판매],
                SUM(CASE WHEN 이동.[월] = 8 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [8월외주],
                SUM(CASE WHEN 이동.[월] < 8 THEN 이동.[증감] ELSE 0 END) AS [8월전누계],
                SUM(CASE WHEN 이동.[월] <= 8 THEN 이동.[증감] ELSE 0 END) AS [8월누계],
                SUM(CASE WHEN 이동.[월] = 9 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [9월생산],
                SUM(CASE WHEN 이동.[월] = 9 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [9월구매],
                SUM(CASE WHEN 이동.[월] = 9 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [9월반품],
                SUM(CASE WHEN 이동.[월] = 9 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [9월판매],
                SUM(CASE WHEN 이동.[월] = 9 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [9월외주],
                SUM(CASE WHEN 이동.[월] < 9 THEN 이동.[증감] ELSE 0 END) AS [9월전누계],
                SUM(CASE WHEN 이동.[월] <= 9 THEN 이동.[증감] ELSE 0 END) AS [9월누계],
                SUM(CASE WHEN 이동.[월] = 10 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [10월생산],
                SUM(CASE WHEN 이동.[월] = 10 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [10월구매],
                SUM(CASE WHEN 이동.[월] = 10 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [10월반품],
                SUM(CASE WHEN 이동.[월] = 10 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [10월판매],
                SUM(CASE WHEN 이동.[월] = 10 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [10월외주],
                SUM(CASE WHEN 이동.[월] < 10 THEN 이동.[증감] ELSE 0 END) AS [10월전누계],
                SUM(CASE WHEN 이동.[월] <= 10 THEN 이동.[증감] ELSE 0 END) AS [10월누계],
                SUM(CASE WHEN 이동.[월] = 11 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [11월생산],
                SUM(CASE WHEN 이동.[월] = 11 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [11월구매],
                SUM(CASE WHEN 이동.[월] = 11 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [11월반품],
                SUM(CASE WHEN 이동.[월] = 11 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [11월판매],
                SUM(CASE WHEN 이동.[월] = 11 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [11월외주],
                SUM(CASE WHEN 이동.[월] < 11 THEN 이동.[증감] ELSE 0 END) AS [11월전누계],
                SUM(CASE WHEN 이동.[월] <= 11 THEN 이동.[증감] ELSE 0 END) AS [11월누계],
                SUM(CASE WHEN 이동.[월] = 12 AND 이동.[구분] = N'생산' THEN 이동.[수량] ELSE 0 END) AS [12월생산],
                SUM(CASE WHEN 이동.[월] = 12 AND 이동.[구분] = N'구매' THEN 이동.[수량] ELSE 0 END) AS [12월구매],
                SUM(CASE WHEN 이동.[월] = 12 AND 이동.[구분] = N'반품' THEN 이동.[수량] ELSE 0 END) AS [12월반품],
                SUM(CASE WHEN 이동.[월] = 12 AND 이동.[구분] = N'판매' THEN 이동.[수량] ELSE 0 END) AS [12월판매],
                SUM(CASE WHEN 이동.[월] = 12 AND 이동.[구분] = N'외주' THEN 이동.[수량] ELSE 0 END) AS [12월외주],
                SUM(CASE WHEN 이동.[월] < 12 THEN 이동.[증감] ELSE 0 END) AS [12월전누계],
                SUM(CASE WHEN 이동.[월] <= 12 THEN 이동.[증감] ELSE 0 END) AS [12월누계]
            FROM
            (
                SELECT 생산서브.[품목코드] AS [품목코드], MONTH(생산.[생산일]) AS [월], N'생산' AS [구분],
                       ISNULL(생산서브.[생산량], 0) AS [수량], ISNULL(생산서브.[생산량], 0) AS [증감]
                FROM [dbo].[생산-sub] AS 생산서브 INNER JOIN [dbo].[생산] AS 생산 ON 생산.[Serial No] = 생산서브.[Serial No]
                WHERE YEAR(생산.[생산일]) = CAST(@iResultYear AS INT)
                UNION ALL
                SELECT 매입서브.[품목코드], MONTH(매입.[구매일]), N'구매',
                       ISNULL(매입서브.[구입량], 0), ISNULL(매입서브.[구입량], 0)
                FROM [dbo].[buy-sub] AS 매입서브 INNER JOIN [dbo].[buy] AS 매입 ON 매입.[Serial No] = 매입서브.[Serial No]
                WHERE YEAR(매입.[구매일]) = CAST(@iResultYear AS INT)
                UNION ALL
                SELECT 반품서브.[품목 code], MONTH(반품.[일자]), N'반품',
                       ISNULL(반품서브.[수량], 0), ISNULL(반품서브.[수량], 0)
                FROM [dbo].[return-sub] AS 반품서브 INNER JOIN [dbo].[return] AS 반품 ON 반품.[return no] = 반품서브.[return no]
                WHERE YEAR(반품.[일자]) = CAST(@iResultYear AS INT)
                UNION ALL
                SELECT 매출서브.[code], MONTH(매출.[일자]), N'판매',
                       ISNULL(매출서브.[수량], 0), -ISNULL(매출서브.[수량], 0)
                FROM [dbo].[sale-sub] AS 매출서브 INNER JOIN [dbo].[sale] AS 매출 ON 매출.[sale no] = 매출서브.[sale no]
                WHERE YEAR(매출.[일자]) = CAST(@iResultYear AS INT)
                UNION ALL
                SELECT 사급서브.[품목코드], MONTH(사급.[사용일]), N'외주',
                       ISNULL(사급서브.[사용량], 0), -ISNULL(사급서브.[사용량], 0)
                FROM [dbo].[ebt사용-sub] AS 사급서브 INNER JOIN [dbo].[EBT사용] AS 사급 ON 사급.[일련번호] = 사급서브.[일련번호]
                WHERE YEAR(사급.[사용일]) = CAST(@iResultYear AS INT)
            ) AS 이동
            GROUP BY 이동.[품목코드]
        ) AS 수불
        ON 수불.[품목코드] = 품목.[품목코드]
);
GO

