Imports C1.C1Excel
Imports System.Data.SqlClient

Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the base SELECT text for the job chosen in cboSelectJob and returns it without
    ''' running it. Every case stops at its FROM clause, with no WHERE or ORDER BY, so more clauses
    ''' can be added to the result. The text is rebuilt from scratch on each call.
    ''' </summary>
    Private Function MakeSqlSelect(ByVal TypeString As String) As String
        ' SelectSql starts empty and each Case only appends to it. The returned text therefore
        ' holds the fragments of exactly one branch, and because the variable is local, nothing
        ' from an earlier call carries over.
        Dim SelectSql As String = ""
        Dim Sort As String = ""
        SelectSql = SelectSql & ""

        ' A job must be selected first. If SelectedValue is Nothing, the ToString call throws a
        ' NullReferenceException. A value that matches no Case leaves SelectSql empty, and the method
        ' then returns "".
        Select Case cboSelectJob.SelectedValue.ToString

            ' A branch runs only when the combo box value text equals its label exactly, spaces
            ' and underscores included. A label that differs by one character is skipped, and the
            ' search moves on to the next Case.
            Case "생산의뢰"       '*** SELET QUERY **************************************
                ' Each fragment is padded with spaces and ends in vbCrLf. This keeps keywords from
                ' running together when the pieces are joined, and the finished text reads one
                ' clause per line. The inner SELECT is wrapped in a derived table so the output
                ' names (담당, 작성일자, 품목코드 ...) become real columns. A WHERE added after the closing
                ' alias can then use them, which SQL Server does not allow against aliases defined
                ' in the same SELECT.
                SelectSql = SelectSql & "SELECT                                                                              " & vbCrLf
                ' The outer list fixes which columns reach the result and in what order. A column
                ' added to the inner SELECT must also be named here, or it is dropped.
                SelectSql = SelectSql & "      담당 , 전표번호 , 서브키   , 작성일자 , 작성일시 , 업체코드 , 업체명 ,        " & vbCrLf
                ' The names in the outer list must match the inner aliases character for
                ' character. A name listed here but missing from the inner SELECT makes SQL Server
                ' reject the whole text as an invalid column.
                SelectSql = SelectSql & "      현장명   , 담당전화 , 납기     , 품목코드 , 품명 , 수량 , 작성자 , 내역비고 , " & vbCrLf
                ' 구분1, 구분2 and 구분3 close the list here and in the other jobs that join the item
                ' table. The three item classification columns therefore sit at the end of each
                ' row.
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                           " & vbCrLf
                ' Everything from here to the closing alias is the derived table. The outer SELECT
                ' above only picks and orders columns from it and adds no joins or filters of its
                ' own.
                SelectSql = SelectSql & "FROM                                                                                " & vbCrLf
                ' The opening parenthesis is closed on the line that names the derived table. SQL
                ' Server requires that name, so the closing line and its alias must be kept
                ' together.
                SelectSql = SelectSql & "    (                                                                               " & vbCrLf
                ' Sources are joined and output names are assigned inside this SELECT. Each AS
                ' alias here becomes a column the outer list can use, and a later condition can
                ' use it as well.
                SelectSql = SelectSql & "        SELECT                                                                      " & vbCrLf
                ' Columns reached through a LEFT JOIN can be NULL. Text columns are therefore
                ' wrapped in ISNULL(...,'') and quantities in ISNULL(...,0). Dates, 납기 and the
                ' slip and sub keys are left as they are and can still come back NULL.
                SelectSql = SelectSql & "             매출처.담당                               AS   담당                    " & vbCrLf
                ' The header Number is exposed as 전표번호. The same Number is also the key that ties
                ' each detail line to its header in the ON clause below.
                SelectSql = SelectSql & "            ,생산의뢰.[Number]                         AS   전표번호                " & vbCrLf
                ' subkey is read from the detail row itself. It is filled even when the header
                ' join finds nothing, unlike the header columns around it.
                SelectSql = SelectSql & "            ,생산의뢰서브.subkey                       AS   서브키                  " & vbCrLf
                ' 작성일자 and 작성일시 pass through unchanged. A date condition added later must allow
                ' for NULL on detail lines that have no header.
                SelectSql = SelectSql & "            ,생산의뢰.[작성일자]                       AS   작성일자                " & vbCrLf
                SelectSql = SelectSql & "            ,생산의뢰.[작성일시]                       AS   작성일시                " & vbCrLf
                ' 업체코드 comes from the header, and 업체명 comes through the 매출처 join. A code that has
                ' no customer row keeps its value but gets '' as its name.
                SelectSql = SelectSql & "            ,생산의뢰.[업체code]                       AS   업체코드                " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출처.업체명,'')                  AS   업체명                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰.[현장명],'')              AS   현장명                  " & vbCrLf
                ' The source column name contains a slash, so it must stay in square brackets.
                ' Without them SQL Server would read the slash as division.
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰.[담당자/TEL],'')          AS   담당전화                " & vbCrLf
                SelectSql = SelectSql & "            ,생산의뢰.[납기]                           AS   납기                    " & vbCrLf
                ' The item code is taken from the detail row. It stays filled when the item table
                ' has no match, and only 품명 and the 구분 columns turn into ''.
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰서브.code,'')              AS   품목코드                " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.품명,'')                      AS   품명                    " & vbCrLf
                ' A NULL 수량 in a detail row reads as 0, so a sum over this column stays numeric.
                ' For example, lines of 5, NULL and 3 add up to 8.
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰서브.수량,0)               AS   수량                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰.[작성자],'')              AS   작성자                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(생산의뢰서브.비고,'')              AS   내역비고                " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.구분1,'')                     AS   구분1                   " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.구분2,'')                     AS   구분2                   " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.구분3,'')                     AS   구분3                   " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                        " & vbCrLf
                ' The detail table drives the query, so the result has one row per detail line,
                ' not one per slip. 서브키 tells apart the lines of the same 전표번호. A detail row whose
                ' header is missing still appears, with NULL in every header field.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[생산의뢰-sub] AS 생산의뢰서브                         " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                               " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[생산의뢰]     AS 생산의뢰                             " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                      " & vbCrLf
                ' Each detail line is paired with the header of the same Number. A detail row
                ' whose Number is NULL matches nothing and keeps NULL in every header column.
                SelectSql = SelectSql & "            생산의뢰서브.Number = 생산의뢰.Number                                   " & vbCrLf
                ' Each lookup join must match at most one row. A 품목코드 or 업체code that appears twice
                ' in its table repeats the detail line and doubles its quantity in any total. This
                ' holds for every lookup join below.
                SelectSql = SelectSql & "            LEFT JOIN                                                               " & vbCrLf
                SelectSql = SelectSql & "            품목코드                        AS 품목                                 " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                      " & vbCrLf
                ' The item lookup uses the code on each detail line, so lines of one slip can
                ' resolve to different items and classifications.
                SelectSql = SelectSql & "            생산의뢰서브.code = 품목.품목코드                                       " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                               " & vbCrLf
                ' This job resolves its company through 매출처code, keyed on 업체code. The
                ' purchase-side jobs use the 업체코드 table, keyed on 업체코드, instead.
                SelectSql = SelectSql & "            매출처code                      AS 매출처                               " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                      " & vbCrLf
                ' The customer key is read from the header. When the header is missing, 업체명
                ' becomes '', while 담당, which has no ISNULL, stays NULL.
                SelectSql = SelectSql & "            생산의뢰.업체code = 매출처.업체code                                     " & vbCrLf
                ' A condition appended after this alias can name the output columns bare or as
                ' 생산의뢰리스트.column. The source aliases inside the parentheses are no longer visible
                ' there.
                SelectSql = SelectSql & "    ) AS 생산의뢰리스트                                                             " & vbCrLf

            ' This job also starts from its detail table, so each result row is one line of a
            ' production slip rather than one slip.
            Case "생산완료"  '*** SELET QUERY **************************************
                SelectSql = SelectSql & "SELECT                                                                    " & vbCrLf
                ' This job returns no company columns. The department comes from 부서ID, and both
                ' 의뢰량 and 생산량 are carried per line.
                SelectSql = SelectSql & "	  생산일, 전표번호, 서브키, 생산의뢰번호, 부서ID,                      " & vbCrLf
                SelectSql = SelectSql & "	  부서명, 품목코드, 품명, 의뢰량, 생산량, 특이사항, 비고 ,             " & vbCrLf
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                 " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                      " & vbCrLf
                SelectSql = SelectSql & "    (	                                                                   " & vbCrLf
                SelectSql = SelectSql & "    	SELECT                                                             " & vbCrLf
                ' 생산일 is a header column. It comes back NULL for a detail line whose [Serial No]
                ' has no header row.
                SelectSql = SelectSql & "    		  생산완료.생산일                           AS 생산일          " & vbCrLf
                ' [Serial No] contains a space, so it must stay bracketed wherever it appears in
                ' this text, including the ON clause below.
                SelectSql = SelectSql & "    		, 생산완료.[Serial No]                      AS 전표번호        " & vbCrLf
                SelectSql = SelectSql & "           , 생산완료서브.subkey                       AS 서브키          " & vbCrLf
                ' A production slip with no linked request number shows an empty string here
                ' instead of NULL.
                SelectSql = SelectSql & "    		, ISNULL(생산완료.생산의뢰전표번호,'')      AS 생산의뢰번호    " & vbCrLf
                ' 부서ID is read from the header and falls back to '' when it is NULL. The
                ' department name is looked up separately through the 부서 join.
                SelectSql = SelectSql & "    		, ISNULL(생산완료.부서ID ,'')               AS 부서ID          " & vbCrLf
                SelectSql = SelectSql & "    		, ISNULL(부서.부서명 ,'')                   AS 부서명          " & vbCrLf
                ' Here the item code is read from the 품목코드 table, not from the detail row. A line
                ' whose code has no match in 품목코드 therefore shows '' for its code as well as its
                ' name.
                SelectSql = SelectSql & "    		, ISNULL(품목.품목코드 ,'')                 AS 품목코드        " & vbCrLf
                SelectSql = SelectSql & "    		, ISNULL(품목.품명 ,'')                     AS 품명            " & vbCrLf
                ' Both quantities fall back to 0. For example, a line with 의뢰량 50 and a NULL 생산량
                ' reads as 50 and 0.
                SelectSql = SelectSql & "    		, ISNULL(생산완료서브.의뢰량 ,0)            AS 의뢰량          " & vbCrLf
                SelectSql = SelectSql & "    		, ISNULL(생산완료서브.생산량 ,0)            AS 생산량          " & vbCrLf
                SelectSql = SelectSql & "    		, ISNULL(생산완료서브.특이사항 ,'')         AS 특이사항        " & vbCrLf
                SelectSql = SelectSql & "    		, ISNULL(생산완료서브.비고 ,'')             AS 비고            " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분1,'')                      AS   구분1         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분2,'')                      AS   구분2         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분3,'')                      AS   구분3         " & vbCrLf
                SelectSql = SelectSql & "    	FROM                                                               " & vbCrLf
                ' These table names have no database prefix, so they resolve in the connection's
                ' current database. Most other jobs name [VELTAFEN21DB].[dbo] explicitly for their
                ' slip tables. The lookup tables (품목코드, 부서ID, 업체코드, 매출처code) are unprefixed in
                ' every case.
                SelectSql = SelectSql & "    		[생산-sub]    AS  생산완료서브                                 " & vbCrLf
                SelectSql = SelectSql & "    		LEFT JOIN                                                      " & vbCrLf
                SelectSql = SelectSql & "    		생산          AS  생산완료                                     " & vbCrLf
                ' Header and detail are matched on [Serial No]. The detail side is kept for every
                ' line, whether or not a header matches.
                SelectSql = SelectSql & "    		ON 생산완료.[Serial No]   =  생산완료서브.[Serial No]          " & vbCrLf
                SelectSql = SelectSql & "    		LEFT JOIN                                                      " & vbCrLf
                SelectSql = SelectSql & "    		부서ID        AS   부서                                        " & vbCrLf
                ' The department is joined through the header's 부서ID, so every line of one
                ' production slip shows the same 부서명.
                SelectSql = SelectSql & "    		ON 생산완료.부서ID  = 부서.부서id                              " & vbCrLf
                SelectSql = SelectSql & "    		LEFT JOIN                                                      " & vbCrLf
                SelectSql = SelectSql & "    		품목코드      AS   품목                                        " & vbCrLf
                ' The join reads the detail row's own 품목코드 column, while the output 품목코드 is taken
                ' from the item side of this match.
                SelectSql = SelectSql & "    		ON 생산완료서브.품목코드 = 품목.품목코드                       " & vbCrLf
                SelectSql = SelectSql & "    ) AS 생산완료리스트                                                   " & vbCrLf

            ' This job starts from the order detail table, so each result row is one ordered item
            ' line of a purchase order.
            Case "구매발주"
                '*** SELET QUERY **************************************
                SelectSql = SelectSql & "SELECT                                                                    " & vbCrLf
                ' This list has no 담당 column. The supplier table is joined only for 업체명, unlike
                ' the customer-side jobs that also return 담당.
                SelectSql = SelectSql & "    전표번호,서브키,주문일자,업체코드,업체명,현장명,                      " & vbCrLf
                SelectSql = SelectSql & "    배송지  ,납기  ,작성자  ,품목코드,품명  ,수량  ,내역비고 ,            " & vbCrLf
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                 " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                      " & vbCrLf
                SelectSql = SelectSql & "    (                                                                     " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                            " & vbCrLf
                ' 주문번호 serves as 전표번호 and is also the key that links detail lines to their header
                ' in the ON clause below.
                SelectSql = SelectSql & "             구매발주.[주문번호]                       AS   전표번호      " & vbCrLf
                SelectSql = SelectSql & "            ,구매발주서브.subkey                       AS   서브키        " & vbCrLf
                ' 주문일자 is taken unchanged from the header. It is NULL on detail lines whose order
                ' header is missing.
                SelectSql = SelectSql & "            ,구매발주.[주문일자]                       AS   주문일자      " & vbCrLf
                SelectSql = SelectSql & "            ,구매발주.[업체코드]                       AS   업체코드      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매입처.업체명,'')                  AS   업체명        " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매발주.[현장명],'')              AS   현장명        " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매발주.[배송지],'')              AS   배송지        " & vbCrLf
                ' A bare column name must exist in only one of the joined tables. Otherwise SQL
                ' Server rejects the whole query as ambiguous.
                SelectSql = SelectSql & "            ,[납기]                                    AS   납기          " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매발주.[작성자],'')              AS   작성자        " & vbCrLf
                ' The item code is read from the detail row, so it survives an item that is
                ' missing from 품목코드, while 품명 becomes ''.
                SelectSql = SelectSql & "            ,ISNULL(구매발주서브.code,'')              AS   품목코드      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.품명,'')                      AS   품명          " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매발주서브.수량,0)               AS   수량          " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매발주서브.비고,'')              AS   내역비고      " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분1,'')                      AS   구분1         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분2,'')                      AS   구분2         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분3,'')                      AS   구분3         " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                              " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[구매발주-SUB] AS 구매발주서브               " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                     " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[구매발주]     AS 구매발주                   " & vbCrLf
                SelectSql = SelectSql & "            ON                                                            " & vbCrLf
                ' Detail and header are matched on 주문번호, which has the same column name on both
                ' sides.
                SelectSql = SelectSql & "            구매발주서브.주문번호 = 구매발주.주문번호                     " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                     " & vbCrLf
                SelectSql = SelectSql & "            품목코드                        AS 품목                       " & vbCrLf
                SelectSql = SelectSql & "            ON                                                            " & vbCrLf
                SelectSql = SelectSql & "            구매발주서브.code = 품목.품목코드                             " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                     " & vbCrLf
                ' Suppliers come from the 업체코드 table keyed on 업체코드. Customer-side jobs join
                ' 매출처code on 업체code, so the two code sets are not interchangeable.
                SelectSql = SelectSql & "            업체코드                        AS 매입처                     " & vbCrLf
                SelectSql = SelectSql & "            ON                                                            " & vbCrLf
                ' The supplier is looked up from the header's 업체코드. A missing header therefore
                ' leaves 업체코드 NULL and 업체명 ''.
                SelectSql = SelectSql & "            구매발주.업체코드  = 매입처.업체코드                          " & vbCrLf
                ' Conditions appended after this alias can use the output names, such as 주문일자 or
                ' 업체코드, directly.
                SelectSql = SelectSql & "    ) AS 구매발주리스트                                                   " & vbCrLf

            ' Purchase slips are read line by line from the detail table, each joined to its
            ' header, its item and its supplier.
            Case "매입"
                '*** SELET QUERY **************************************
                SelectSql = SelectSql & "SELECT                                                                            " & vbCrLf
                ' 아이템, 계정 and 그룹 come from the item table. They are '' for a line whose 품목코드 is
                ' not found.
                SelectSql = SelectSql & "    매입일자,전표번호,서브키,업체코드,업체명,전표비고,아이템,                     " & vbCrLf
                ' 수량, 단가 and 합계 sit side by side, so each row's total can be checked against its
                ' two factors.
                SelectSql = SelectSql & "    계정,그룹,품목코드,품명,수량,단가,합계,내역비고         ,                     " & vbCrLf
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                         " & vbCrLf

                SelectSql = SelectSql & "FROM                                                                              " & vbCrLf
                SelectSql = SelectSql & "    (                                                                             " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                                    " & vbCrLf
                ' Output names differ from source names: 구매일 becomes 매입일자 and 구입처code becomes
                ' 업체코드. A condition added after the alias must use the output names.
                SelectSql = SelectSql & "             매입.구매일                           AS   매입일자                  " & vbCrLf
                SelectSql = SelectSql & "            ,매입.[Serial No]                      AS   전표번호                  " & vbCrLf
                SelectSql = SelectSql & "            ,매입서브.subkey                       AS   서브키                    " & vbCrLf
                SelectSql = SelectSql & "            ,매입.구입처code                       AS   업체코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매입처.업체명,'')              AS   업체명                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매입.비고,'')                  AS   전표비고                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.item,'')                  AS   아이템                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.계정,'')                  AS   계정                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.그룹,'')                  AS   그룹                      " & vbCrLf
                ' 품목코드 is the detail row's own code. On a line whose item is unknown it keeps its
                ' value, while 품명, 아이템, 계정 and 그룹 turn ''.
                SelectSql = SelectSql & "            ,ISNULL(매입서브.품목코드 ,'')         AS   품목코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.품명,'')                  AS   품명                      " & vbCrLf
                ' 구입량 and 구입단가 are renamed 수량 and 단가, the same names the 매출 and 반품 jobs use for
                ' their amounts.
                SelectSql = SelectSql & "            ,ISNULL(매입서브.구입량 ,0)            AS   수량                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매입서브.구입단가 ,0)          AS   단가                      " & vbCrLf
                ' The line total is computed in the query. For example, quantity 3 at unit price
                ' 1500 gives 4500. A NULL quantity or price counts as 0, so the total becomes 0
                ' rather than NULL.
                SelectSql = SelectSql & "            ,ISNULL(매입서브.구입량 ,0) * ISNULL(매입서브.구입단가 ,0)  AS  합계  " & vbCrLf
                ' The detail Remark becomes 내역비고, while the header's 비고 is returned as 전표비고. Each
                ' row therefore carries two separate remark columns.
                SelectSql = SelectSql & "            ,ISNULL(매입서브.Remark ,'')           AS   내역비고                  " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분1,'')                      AS   구분1         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분2,'')                      AS   구분2         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분3,'')                      AS   구분3         " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                      " & vbCrLf
                ' The hyphen in buy-sub requires the brackets. Without them SQL Server would parse
                ' the name as a subtraction.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[buy-sub] AS 매입서브                                " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[buy]     AS 매입                                    " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Detail and header share the [Serial No] key. The brackets are needed because of
                ' the space in the name.
                SelectSql = SelectSql & "            매입서브.[Serial No] = 매입.[Serial No]                               " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            품목코드                   AS 품목                                    " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                SelectSql = SelectSql & "            매입서브.품목코드     = 품목.품목코드                                 " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            업체코드                   AS 매입처                                  " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' The two sides of this join have different column names: 구입처code in the header
                ' and 업체코드 in the supplier table.
                SelectSql = SelectSql & "            매입.구입처code       = 매입처.업체코드                               " & vbCrLf
                SelectSql = SelectSql & "    ) AS 매입리스트                                                               " & vbCrLf

            ' Sale lines are read from the detail table and joined to the sale header, the item,
            ' the customer and, optionally, the linked production request.
            Case "매출"
                '*** SELET QUERY **************************************
                SelectSql = SelectSql & "SELECT                                                                             " & vbCrLf
                ' This is the widest result list. It combines customer, production-request, item
                ' and amount columns in one row per sale line.
                SelectSql = SelectSql & "    담당,매출일자,전표번호,서브키,업체코드,업체명,생산의뢰현장명,전표비고,아이템,  " & vbCrLf
                SelectSql = SelectSql & "    계정,그룹,품목코드,품명,수량,단가,합계,현장담당자및내부비고,출력비고   ,       " & vbCrLf
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                          " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                              " & vbCrLf
                SelectSql = SelectSql & "    (                                                                             " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                                    " & vbCrLf
                ' 담당 has no ISNULL here. A sale whose customer code is unknown, or whose header is
                ' missing, returns NULL for it.
                SelectSql = SelectSql & "             매출처.담당                           AS   담당                      " & vbCrLf
                ' The header date column 일자 is exposed as 매출일자.
                SelectSql = SelectSql & "            ,매출.일자                             AS   매출일자                  " & vbCrLf
                ' [sale no] contains a space, so it stays bracketed both here and in the join
                ' condition.
                SelectSql = SelectSql & "            ,매출.[sale no]                        AS   전표번호                  " & vbCrLf
                SelectSql = SelectSql & "            ,매출서브.subkey                       AS   서브키                    " & vbCrLf
                SelectSql = SelectSql & "            ,매출.업체code                         AS   업체코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출처.업체명,'')              AS   업체명                    " & vbCrLf
                ' This column is not wrapped in ISNULL. A sale with no linked production request,
                ' or with a number that is not found, yields NULL here, not ''.
                SelectSql = SelectSql & "            ,생산의뢰.현장명                       AS   생산의뢰현장명            " & vbCrLf
                ' The header remark column output_bill_remark becomes 전표비고. The two detail remark
                ' columns follow later in the list.
                SelectSql = SelectSql & "            ,ISNULL(매출.output_bill_remark ,'')   AS   전표비고                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.item,'')                  AS   아이템                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.계정,'')                  AS   계정                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.그룹,'')                  AS   그룹                      " & vbCrLf
                ' The item code is read from the detail line. It keeps its value when the item
                ' table has no match, while 품명, 아이템, 계정 and 그룹 become ''.
                SelectSql = SelectSql & "            ,ISNULL(매출서브.code  ,'')            AS   품목코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.품명,'')                  AS   품명                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출서브.수량  ,0)             AS   수량                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출서브.단가  ,0)             AS   단가                      " & vbCrLf
                ' Same rule as for purchases: quantity 2 at 2500 gives 5000, and either side being
                ' NULL gives 0.
                SelectSql = SelectSql & "            ,ISNULL(매출서브.수량 ,0) * ISNULL(매출서브.단가 ,0)  AS  합계        " & vbCrLf
                ' Two detail remark columns are returned separately: remarks as 현장담당자및내부비고 and
                ' output_remarks as 출력비고.
                SelectSql = SelectSql & "            ,ISNULL(매출서브.remarks  ,'')         AS   현장담당자및내부비고      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출서브.output_remarks  ,'')  AS   출력비고                  " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분1,'')                      AS   구분1                 " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분2,'')                      AS   구분2                 " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분3,'')                      AS   구분3                 " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                      " & vbCrLf
                ' The hyphen in sale-sub requires the brackets.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[sale-sub]      AS 매출서브                          " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' The header table name has no hyphen or space, so it works without brackets.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].sale            AS 매출                              " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Each sale line is tied to its header through [sale no].
                SelectSql = SelectSql & "            매출서브.[sale no]  = 매출.[sale no]                                  " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            품목코드                         AS 품목                              " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                SelectSql = SelectSql & "            매출서브.code      = 품목.품목코드                                    " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            매출처code                       AS 매출처                            " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' The customer is resolved from the header's 업체code. A sale line whose header is
                ' missing gets NULL for 담당 and '' for 업체명.
                SelectSql = SelectSql & "            매출.업체code        = 매출처.업체code                                " & vbCrLf
                ' This fragment adds only blank space and a line break. It has no effect on the
                ' query.
                SelectSql = SelectSql & "                                                                                  " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' This is an optional link from the sale header to its production request and is
                ' used only for 현장명. Because it is a LEFT JOIN, sales without a request keep their
                ' rows.
                SelectSql = SelectSql & "            생산의뢰                         AS 생산의뢰                          " & vbCrLf
                ' Here 생산의뢰 is named without a database prefix, so it resolves in the connection's
                ' current database. The 생산의뢰 job names the same table with its database and
                ' schema.
                SelectSql = SelectSql & "            ON 매출.[생산의뢰 Number] = 생산의뢰.Number                           " & vbCrLf
                SelectSql = SelectSql & "                                                                                  " & vbCrLf
                ' Conditions appended after this alias can use 매출일자, 업체코드 or any other output name
                ' directly.
                SelectSql = SelectSql & "    ) AS 매출리스트                                                               " & vbCrLf

            ' Return slips are read line by line and joined to the return header, the item, the
            ' customer table and the return code table.
            Case "반품"
                SelectSql = SelectSql & "SELECT                                                                            " & vbCrLf
                ' Compared with 매출, this list adds 반품코드 and 반품종류 and has a single remark column,
                ' 비고, for each line.
                SelectSql = SelectSql & "    담당, 반품일자,전표번호,서브키  ,업체코드,업체명,전표비고,아이템,계정,        " & vbCrLf
                SelectSql = SelectSql & "    그룹    ,반품코드,반품종류,품목코드,품명  ,수량    ,단가  ,합계,비고 ,        " & vbCrLf
                SelectSql = SelectSql & "      구분1, 구분2, 구분3                                                         " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                              " & vbCrLf
                SelectSql = SelectSql & "    (                                                                             " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                                    " & vbCrLf
                ' As in 매출, 담당 is not wrapped in ISNULL, so it is NULL for an unmatched customer
                ' or a missing header.
                SelectSql = SelectSql & "             반품처.담당                           AS   담당                      " & vbCrLf
                SelectSql = SelectSql & "            ,반품.일자                             AS   반품일자                  " & vbCrLf
                ' [return no] contains a space and stays bracketed in this select list and in the
                ' ON clause below.
                SelectSql = SelectSql & "            ,반품.[return no]                      AS   전표번호                  " & vbCrLf
                SelectSql = SelectSql & "            ,반품서브.subkey                       AS   서브키                    " & vbCrLf
                SelectSql = SelectSql & "            ,반품.업체code                         AS   업체코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(반품처.업체명,'')              AS   업체명                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(반품.비고  ,'')                AS   전표비고                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.item,'')                  AS   아이템                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.계정,'')                  AS   계정                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.그룹,'')                  AS   그룹                      " & vbCrLf
                ' The raw return code comes from the detail line, so it is filled even when the
                ' code table has no entry for it.
                SelectSql = SelectSql & "            ,ISNULL(반품서브.반품코드   ,'')       AS   반품코드                  " & vbCrLf
                ' 반품종류 is looked up by 반품코드. A code missing from the 반품코드 table shows '', while
                ' 반품코드 still shows the raw code.
                SelectSql = SelectSql & "            ,ISNULL(반품구분.반품종류   ,'')       AS   반품종류                  " & vbCrLf
                ' [품목 code] contains a space, so the brackets are required both here and in the
                ' item join below.
                SelectSql = SelectSql & "            ,ISNULL(반품서브.[품목 code]  ,'')     AS   품목코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(품목.품명,'')                  AS   품명                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(반품서브.수량  ,0)             AS   수량                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(반품서브.단가  ,0)             AS   단가                      " & vbCrLf
                ' The total is again quantity times unit price, with NULL treated as 0. For
                ' example, 4 at 1000 gives 4000.
                SelectSql = SelectSql & "            ,ISNULL(반품서브.수량 ,0) * ISNULL(반품서브.단가 ,0)  AS  합계        " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(반품서브.비고  ,'')            AS   비고                      " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분1,'')                      AS   구분1         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분2,'')                      AS   구분2         " & vbCrLf
                SelectSql = SelectSql & "           ,ISNULL(품목.구분3,'')                      AS   구분3         " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                      " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[return-sub]    AS 반품서브                          " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' RETURN is a reserved word in T-SQL, so this table name must stay bracketed.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[return]        AS 반품                              " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Each return line is matched to its header through [return no].
                SelectSql = SelectSql & "            반품서브.[return no]   = 반품.[return no]                             " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            품목코드                         AS 품목                              " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' The item is looked up by the detail line's [품목 code]. This detail table uses a
                ' column name different from the other jobs.
                SelectSql = SelectSql & "            반품서브.[품목 code]       = 품목.품목코드                            " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' Returns are matched against the customer table, like sales, so 담당 and 업체명 come
                ' from the same source as in 매출.
                SelectSql = SelectSql & "            매출처code                       AS 반품처                            " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                SelectSql = SelectSql & "            반품.업체code        = 반품처.업체code                                " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            반품코드                         AS 반품구분                          " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Each line's 반품코드 is resolved to a 반품종류 through the 반품코드 table, which has the
                ' same name as the column.
                SelectSql = SelectSql & "            반품서브.반품코드    = 반품구분.반품코드                              " & vbCrLf
                SelectSql = SelectSql & "    ) AS 반품리스트                                                               " & vbCrLf

            ' Receipt slips are read per detail line. No item table is joined, so this result has
            ' no 구분 columns.
            Case "입금"
                SelectSql = SelectSql & "SELECT                                                                            " & vbCrLf
                ' The list ends with the bill columns and carries no 구분 columns, so its shape
                ' differs from the item-based jobs.
                SelectSql = SelectSql & "    담당,입금일자,전표번호,서브키,업체코드,업체명,전표비고,종류ID,                " & vbCrLf
                SelectSql = SelectSql & "    종류명,금액,만기일,은행,지점,발행자,어음번호                                  " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                              " & vbCrLf
                SelectSql = SelectSql & "    (                                                                             " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                                    " & vbCrLf
                SelectSql = SelectSql & "             입금처.담당                           AS   담당                      " & vbCrLf
                ' The header's 수금일 is exposed as 입금일자, and [Col No] becomes 전표번호.
                SelectSql = SelectSql & "            ,입금.수금일                           AS   입금일자                  " & vbCrLf
                SelectSql = SelectSql & "            ,입금.[Col No]                         AS   전표번호                  " & vbCrLf
                SelectSql = SelectSql & "            ,입금서브.subkey                       AS   서브키                    " & vbCrLf
                ' 매출처코드 from the header becomes 업체코드. It is matched against the customer table
                ' below.
                SelectSql = SelectSql & "            ,입금.매출처코드                       AS   업체코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(입금처.업체명    ,'')          AS   업체명                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(입금.비고        ,'')          AS   전표비고                  " & vbCrLf
                ' 종류ID is kept next to the resolved 종류명. A line whose code is missing from 종류CODE
                ' still shows its raw ID.
                SelectSql = SelectSql & "            ,ISNULL(입금서브.[종류ID],'')          AS   종류ID                    " & vbCrLf
                ' 종류명 is the text looked up in 종류CODE. It is '' for an ID that has no entry there.
                SelectSql = SelectSql & "            ,ISNULL(입금구분.종류    ,'')          AS   종류명                    " & vbCrLf
                ' These columns are named without a table alias. Each name must exist in only one
                ' joined table, or SQL Server rejects the query as ambiguous.
                SelectSql = SelectSql & "            ,ISNULL([금액]  , 0)                   AS   금액                      " & vbCrLf
                ' 만기일 is not wrapped in ISNULL, so a line without a due date returns NULL here.
                SelectSql = SelectSql & "            ,[만기일]                              AS   만기일                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL([은행],'')                     AS   은행                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL([지점],'')                     AS   지점                      " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL([발행자],'')                   AS   발행자                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL([어음번호],'')                 AS   어음번호                  " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                      " & vbCrLf
                ' The hyphens in col-sub and col-main require the brackets.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[col-sub]             AS   입금서브                  " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[col-main]            AS   입금                      " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Detail and header are matched on [Col No], which has the same name in both
                ' tables.
                SelectSql = SelectSql & "            입금서브.[Col No]    = 입금.[Col No]                                  " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            매출처code                       AS 입금처                            " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' The header's 매출처코드 is matched to 업체code in the customer table.
                SelectSql = SelectSql & "            입금.매출처코드      = 입금처.업체code                                " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' 입금 and 출금 both resolve their kind in the same 종류CODE table. In 출금 the detail
                ' column is 종류, not 종류ID.
                SelectSql = SelectSql & "            종류CODE                         AS 입금구분                          " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Each detail line's 종류ID is matched to the same-named column in 종류CODE.
                SelectSql = SelectSql & "            입금서브.종류ID     = 입금구분.종류ID                                 " & vbCrLf
                SelectSql = SelectSql & "    ) AS 입금리스트                                                               " & vbCrLf

            ' Payment slips are read per detail line. The result has no 담당 and keeps only 어음번호
            ' from the bill columns that 입금 returns.
            Case "출금"
                SelectSql = SelectSql & "SELECT                                                                            " & vbCrLf
                SelectSql = SelectSql & "    출금일자,전표번호,서브키,업체코드,업체명,전표비고,종류ID,                     " & vbCrLf
                SelectSql = SelectSql & "    종류명,금액,어음번호                                                          " & vbCrLf
                SelectSql = SelectSql & "FROM                                                                              " & vbCrLf
                SelectSql = SelectSql & "    (                                                                             " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                                    " & vbCrLf
                ' The header's 지불일 becomes 출금일자, and [Pay No] becomes 전표번호.
                SelectSql = SelectSql & "             출금.지불일                           AS   출금일자                  " & vbCrLf
                SelectSql = SelectSql & "            ,출금.[Pay No]                         AS   전표번호                  " & vbCrLf
                SelectSql = SelectSql & "            ,출금서브.subkey                       AS   서브키                    " & vbCrLf
                SelectSql = SelectSql & "            ,출금.업체코드                         AS   업체코드                  " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(출금처.업체명    ,'')          AS   업체명                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(출금.비고        ,'')          AS   전표비고                  " & vbCrLf
                ' The detail column 종류 is exposed under the name 종류ID, which matches the 입금 output
                ' even though the source name differs.
                SelectSql = SelectSql & "            ,ISNULL(출금서브.종류    ,'')          AS   종류ID                    " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(출금구분.종류    ,'')          AS   종류명                    " & vbCrLf
                ' 지불액 becomes 금액 and reads 0 when NULL, as 금액 does in 입금.
                SelectSql = SelectSql & "            ,ISNULL(출금서브.지불액  , 0)          AS   금액                      " & vbCrLf
                ' This is the only column without a table alias in the 출금 query. It resolves to
                ' whichever joined table has a column of that name.
                SelectSql = SelectSql & "            ,ISNULL([어음번호],'')                 AS   어음번호                  " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                                      " & vbCrLf
                ' The hyphens in pay-sub and pay-main require the brackets.
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[pay-sub]             AS   출금서브                  " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[dbo].[pay-main]            AS   출금                      " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' Each payment line is matched to its header through [Pay No].
                SelectSql = SelectSql & "            출금서브.[Pay No]     = 출금.[Pay No]                                 " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                ' Payments are matched against the supplier table 업체코드, while receipts use
                ' 매출처code.
                SelectSql = SelectSql & "            업체코드                               AS 출금처                      " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                SelectSql = SelectSql & "            출금.업체코드         = 출금처.업체코드                               " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                                             " & vbCrLf
                SelectSql = SelectSql & "            종류CODE                               AS 출금구분                    " & vbCrLf
                SelectSql = SelectSql & "            ON                                                                    " & vbCrLf
                ' The detail column 종류 is joined to 종류ID in the shared 종류CODE table.
                SelectSql = SelectSql & "            출금서브.종류         = 출금구분.종류ID                               " & vbCrLf
                SelectSql = SelectSql & "    ) AS 출금리스트                                                               " & vbCrLf

            ' Purchase deductions come from one table, each row one slip, joined to the supplier
            ' table and to the deduction kind table.
            Case "매입공제"
                SelectSql = SelectSql & "SELECT                                                             " & vbCrLf
                ' The deduction jobs read a single table with no detail lines. Each row is one
                ' deduction slip, and there is no 서브키 column. Qualifying the outer columns with
                ' the derived-table name gives the same result as bare names.
                SelectSql = SelectSql & "    매입공제리스트.공제일                                          " & vbCrLf
                ' The leading tabs and commas only shape the printed text. SQL Server reads them
                ' as whitespace and separators.
                SelectSql = SelectSql & "	,매입공제리스트.전표번호                                        " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.업체코드                                        " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.업체명                                          " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.공제코드                                        " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.공제명                                          " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.금액                                            " & vbCrLf
                SelectSql = SelectSql & "	,매입공제리스트.비고                                            " & vbCrLf
                SelectSql = SelectSql & "FROM                                                               " & vbCrLf
                SelectSql = SelectSql & "    (                                                              " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                     " & vbCrLf
                SelectSql = SelectSql & "             공제.공제일                     AS   공제일           " & vbCrLf
                ' [공제 ID] is exposed as 전표번호, so this job's key column has the same output name as
                ' in the other jobs.
                SelectSql = SelectSql & "            ,공제.[공제 ID]                  AS   전표번호         " & vbCrLf
                ' 업체코드 is taken raw from the deduction row. An unmatched supplier still shows its
                ' code, with '' as 업체명.
                SelectSql = SelectSql & "            ,공제.업체코드                   AS   업체코드         " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(구매처.업체명 ,'')       AS   업체명           " & vbCrLf
                ' These kind columns are not wrapped in ISNULL. A 공제종류 absent from 공제종류CODE gives
                ' NULL for both 공제코드 and 공제명.
                SelectSql = SelectSql & "		     ,공제코드.공제종류ID             AS   공제코드         " & vbCrLf
                SelectSql = SelectSql & "		     ,공제코드.공제종류               AS   공제명           " & vbCrLf
                ' 공제액 becomes 금액 and reads 0 when NULL.
                SelectSql = SelectSql & "            ,ISNULL(공제.공제액   , 0)       AS   금액             " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(공제.비고     ,'')       AS   비고             " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                       " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[DBO].[구매공제]      AS   공제             " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                              " & vbCrLf
                SelectSql = SelectSql & "            업체코드                         AS   구매처           " & vbCrLf
                SelectSql = SelectSql & "            ON                                                     " & vbCrLf
                ' The supplier table is matched on 업체코드, the same key the 구매발주 and 출금 jobs use.
                SelectSql = SelectSql & "            공제.업체코드         = 구매처.업체코드                " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                              " & vbCrLf
                SelectSql = SelectSql & "            공제종류CODE          AS   공제코드                    " & vbCrLf
                SelectSql = SelectSql & "            ON                                                     " & vbCrLf
                ' The deduction row's 공제종류 is matched to 공제종류ID in 공제종류CODE.
                SelectSql = SelectSql & "            공제.공제종류         = 공제코드.공제종류ID            " & vbCrLf
                ' Conditions appended after this alias can name columns such as 공제일 or 업체코드
                ' directly.
                SelectSql = SelectSql & "    ) AS 매입공제리스트                                            " & vbCrLf

            ' Sales deductions come from one table, joined to the customer table and to the 판매공제코드
            ' kind table.
            Case "매출공제"
                SelectSql = SelectSql & "SELECT                                                             " & vbCrLf
                ' Sales deductions add 담당 from the customer table, and purchase deductions have no
                ' such column. The two result shapes therefore differ in column count and order.
                SelectSql = SelectSql & "    매출공제리스트.담당                                            " & vbCrLf
                SelectSql = SelectSql & "   ,매출공제리스트.공제일                                          " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.전표번호                                        " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.업체코드                                        " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.업체명                                          " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.공제코드                                        " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.공제명                                          " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.금액                                            " & vbCrLf
                SelectSql = SelectSql & "	,매출공제리스트.비고                                            " & vbCrLf
                SelectSql = SelectSql & "FROM                                                               " & vbCrLf
                SelectSql = SelectSql & "    (                                                              " & vbCrLf
                SelectSql = SelectSql & "        SELECT                                                     " & vbCrLf
                ' The deduction date column here is 일자, exposed as 공제일, the same output name the
                ' 매입공제 job uses.
                SelectSql = SelectSql & "             공제.일자                       AS   공제일           " & vbCrLf
                ' [공제 NO] becomes 전표번호 and needs its brackets because of the space.
                SelectSql = SelectSql & "            ,공제.[공제 NO]                  AS   전표번호         " & vbCrLf
                ' The deduction row's 매출처코드 is returned as 업체코드 and is also the key for the
                ' customer join below.
                SelectSql = SelectSql & "            ,공제.매출처코드                 AS   업체코드         " & vbCrLf
                ' Unlike 매출 and 반품, this job wraps 담당 in ISNULL, so an unmatched customer gives ''
                ' instead of NULL.
                SelectSql = SelectSql & "            ,ISNULL(매출처.담당 ,'')         AS   담당             " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(매출처.업체명 ,'')       AS   업체명           " & vbCrLf
                ' The sales deduction kind is joined on 종류ID of 판매공제코드, while purchase deductions
                ' use 공제종류ID of 공제종류CODE. The code sets are separate.
                SelectSql = SelectSql & "			,공제코드.종류ID                  AS   공제코드         " & vbCrLf
                SelectSql = SelectSql & "			,공제코드.공제종류                AS   공제명           " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(공제.공제액   , 0)       AS   금액             " & vbCrLf
                SelectSql = SelectSql & "            ,ISNULL(공제.비고     ,'')       AS   비고             " & vbCrLf
                SelectSql = SelectSql & "        FROM                                                       " & vbCrLf
                SelectSql = SelectSql & "            [VELTAFEN21DB].[DBO].[판매공제]      AS   공제             " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                              " & vbCrLf
                SelectSql = SelectSql & "            매출처code                       AS   매출처           " & vbCrLf
                SelectSql = SelectSql & "            ON                                                     " & vbCrLf
                ' The customer table is matched on 업체code, using the deduction row's 매출처코드.
                SelectSql = SelectSql & "            공제.매출처코드       = 매출처.업체code                " & vbCrLf
                SelectSql = SelectSql & "            LEFT JOIN                                              " & vbCrLf
                SelectSql = SelectSql & "            판매공제코드         AS   공제코드                     " & vbCrLf
                SelectSql = SelectSql & "            ON                                                     " & vbCrLf
                ' 종류ID has the same name on both sides of this join.
                SelectSql = SelectSql & "            공제.종류ID           = 공제코드.종류ID                " & vbCrLf
                ' Conditions appended after this alias can name any of the nine output columns
                ' directly.
                SelectSql = SelectSql & "    ) AS 매출공제리스트                                            " & vbCrLf

            ' This job lists QCAS records one per row, with the employee, item and customer
            ' lookups attached.
            Case "AS현황"
                '*** SELECT QUERY **************************************
                SelectSql = SelectSql & "SELECT                               " & vbCrLf
                ' Unlike the other cases, this query is not wrapped in a derived table and ends at
                ' its join list. A condition added after it must use source columns such as
                ' QCAS.처리상태 or TBL_EMP.EMP_NAME. Output names such as 사원ID, 사원명 or 처리상태값 cannot be
                ' used there.
                SelectSql = SelectSql & "      AS접수전표번호                 " & vbCrLf
                ' Only emp_id, EMP_NAME and the two CASE results are renamed. Every other column
                ' keeps its source name in the result.
                SelectSql = SelectSql & "    , QCAS.emp_id AS 사원ID          " & vbCrLf
                SelectSql = SelectSql & "    , TBL_EMP.EMP_NAME AS 사원명     " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.접수일시                  " & vbCrLf
                ' 담당, 그룹 and 계정 are qualified with full table names because these tables are
                ' joined without aliases.
                SelectSql = SelectSql & "    , 매출처code.담당                " & vbCrLf
                ' 매출처명 is read from QCAS itself, not looked up from the customer table, so it is
                ' filled even when the customer code has no match.
                SelectSql = SelectSql & "    , QCAS.매출처명                  " & vbCrLf
                SelectSql = SelectSql & "    , 품목코드.그룹                  " & vbCrLf
                SelectSql = SelectSql & "    , 품목코드.계정                  " & vbCrLf
                ' 품명 also comes from QCAS, while 그룹 and 계정 come from the item table.
                SelectSql = SelectSql & "    , QCAS.품명                      " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.접수불량유형              " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.납품일자                  " & vbCrLf
                ' The quantity columns are not wrapped in ISNULL and can come back NULL.
                SelectSql = SelectSql & "    , QCAS.납품수량                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.접수불량수량              " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.현장담당자                " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.연락처                    " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.현장주소                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.추정불량원인업체          " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.추정불량원인업체담당자    " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.추정불량원인업체전화      " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.추정불량원인업체팩스      " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.접수불량유형기타          " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.접수비고                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리상태                  " & vbCrLf
                ' Both the raw 처리상태 code and its label are returned. NULL is mapped to 99 so that
                ' it falls to ELSE. Codes 1 to 4 get a label, and NULL or any other value shows
                ' '미지정'.
                SelectSql = SelectSql & "	 , CASE ISNULL([처리상태],99)     " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 1 THEN '처리중'       " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 2 THEN '완료'         " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 3 THEN '취소'         " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 4 THEN '고객과실'     " & vbCrLf
                SelectSql = SelectSql & "	       ELSE        '미지정'       " & vbCrLf
                SelectSql = SelectSql & "	   END AS 처리상태값              " & vbCrLf
                ' Here NULL is mapped to 0, so a missing fax flag reads '미전송', the same as an
                ' explicit 0. Only values other than 0 and 1 show '미지정'.
                SelectSql = SelectSql & "	 , CASE ISNULL(QCAS.[팩스전송],0) " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 0 THEN '미전송'       " & vbCrLf
                SelectSql = SelectSql & "	       WHEN 1 THEN '전송처리'     " & vbCrLf
                SelectSql = SelectSql & "	       ELSE        '미지정'       " & vbCrLf
                ' The result holds 팩스전송값 but not the raw 팩스전송 column. 처리상태, in contrast, appears
                ' both raw and as a label.
                SelectSql = SelectSql & "	   END AS 팩스전송값              " & vbCrLf
                ' None of the processing columns that follow is wrapped in ISNULL, so any of them
                ' can be NULL.
                SelectSql = SelectSql & "    , QCAS.처리일시                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.AS처리방법                " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.확정불량원인업체          " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리불량유형              " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리불량유형기타          " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리불량수량              " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리업체                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리비용                  " & vbCrLf
                SelectSql = SelectSql & "    , QCAS.처리비고                  " & vbCrLf
                SelectSql = SelectSql & "FROM                                 " & vbCrLf
                ' All three joins are LEFT OUTER. A case with an unknown employee, item or
                ' customer still appears, with NULL in 사원명, 그룹, 계정 or 담당.
                SelectSql = SelectSql & "       QCAS                          " & vbCrLf
                ' The returned emp_id comes from QCAS, so it keeps its value even when TBL_EMP has
                ' no matching employee.
                SelectSql = SelectSql & "     	LEFT OUTER JOIN TBL_EMP                   " & vbCrLf
                SelectSql = SelectSql & "     	ON QCAS.emp_id = TBL_EMP.EMP_ID           " & vbCrLf
                SelectSql = SelectSql & "     	LEFT OUTER JOIN 품목코드                  " & vbCrLf
                ' 품목코드 is both the table name and the column name. Writing 품목코드.품목코드 keeps the two
                ' apart.
                SelectSql = SelectSql & "     	ON QCAS.품목코드 = 품목코드.품목코드      " & vbCrLf
                SelectSql = SelectSql & "     	LEFT OUTER JOIN 매출처code                " & vbCrLf
                ' QCAS stores the customer under 매출처코드, which is matched to 업체code in the customer
                ' table to supply 담당.
                SelectSql = SelectSql & "     	ON QCAS.매출처코드 = 매출처code.업체code  " & vbCrLf

            Case "생산의뢰_전표열람현황"
                ' This job has no detail table, so there is one row per history entry.
                SelectSql = SelectSql & "SELECT 열람일시,사원ID,직원명,작업명,전표번호,업체명  " & vbCrLf
                SelectSql = SelectSql & "FROM                                                  " & vbCrLf
                SelectSql = SelectSql & "(                                                     " & vbCrLf
                SelectSql = SelectSql & "	SELECT                                             " & vbCrLf
                ' JOB_DT, EMP_ID and JOB_TYPE are renamed 열람일시, 사원ID and 작업명.
                SelectSql = SelectSql & "		 TBL_EMP_HIS.[JOB_DT]            AS  열람일시  " & vbCrLf
                SelectSql = SelectSql & "		,TBL_EMP_HIS.[EMP_ID]            AS  사원ID    " & vbCrLf
                SelectSql = SelectSql & "		,TBL_EMP.[EMP_NAME]              AS  직원명    " & vbCrLf
                SelectSql = SelectSql & "		,TBL_EMP_HIS.[JOB_TYPE]          AS  작업명    " & vbCrLf
                SelectSql = SelectSql & "		,TBL_EMP_HIS.[전표번호]          AS  전표번호  " & vbCrLf
                ' The company name is fetched for each history row by a scalar subquery. It yields
                ' NULL when no 생산의뢰 has that Number. SQL Server raises an error if more than one
                ' does, so Number must be unique in 생산의뢰.
                SelectSql = SelectSql & "		,( SELECT 업체명 FROM 생산의뢰 A LEFT JOIN 매출처code B ON A.업체code = B.업체code   " & vbCrLf
                SelectSql = SelectSql & "		   WHERE A.Number = TBL_EMP_HIS.[전표번호] ) AS 업체명                               " & vbCrLf
                ' Every row of TBL_EMP_HIS is listed, whatever its JOB_TYPE. 작업명 carries that
                ' type, so a condition on it can narrow the list. The 업체명 lookup treats every 전표번호
                ' as a 생산의뢰 Number.
                SelectSql = SelectSql & "	FROM [TBL_EMP_HIS] LEFT JOIN TBL_EMP               " & vbCrLf
                ' A history row whose EMP_ID has no employee keeps its row and shows NULL as 직원명.
                SelectSql = SelectSql & "			ON TBL_EMP_HIS.EMP_ID = TBL_EMP.EMP_ID     " & vbCrLf
                ' Conditions appended after the RST alias can use the six output names directly.
                SelectSql = SelectSql & ") AS RST                                              " & vbCrLf

        End Select


        ' An empty string here means the selected job matched none of the cases above.
        Return SelectSql
    End Function

End Class
