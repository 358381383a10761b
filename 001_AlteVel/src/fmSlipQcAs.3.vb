' Builds the T-SQL batches that save one record of table QCAS from this form's controls, and
' prepares the form when it loads. MakeSqlNew and MakeSqlUpdate read the same controls, pass every
' text value through QuoteSqlText and return one script string. Each script declares local
' variables, assigns them, writes the QCAS row and ends by selecting the slip number; if building
' fails the result is an empty string. The insert script works out the next slip number inside SQL
' from the receipt date, while the update script targets the row named in lbl전표번호. The Load
' handler points the table adapters at the shared connection string, fills the lookup and list
' tables, and restores the two print options from the registry.
Imports C1.C1Excel
Imports System.Data.SqlClient

Partial Public Class fmSlipQcAs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes a value fit inside a single-quoted T-SQL literal by doubling each apostrophe, so
    ''' O'Neil becomes O''Neil. Convert.ToString turns Nothing and DBNull into an empty string, so
    ''' an empty combo selection is written as '' rather than failing. Callers must still put the
    ''' surrounding quotes themselves.
    ''' </summary>
    Private Function QuoteSqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns one batch that computes a new slip number, inserts a full QCAS row from the form and
    ''' then selects that number. Nothing is executed here; the caller runs the text and can read
    ''' the single value at the end. Returns an empty string if building throws.
    ''' </summary>
    Private Function MakeSqlNew() As String
        Dim ReturnVal As String
        Dim arrSqlText As String
        arrSqlText = ""
        ReturnVal = ""

        ' The script has three parts in a fixed order: declarations, then the slip-number SELECT
        ' and the SETs, then the INSERT. Each variable must be declared before it is assigned or
        ' used.
        Try
            ' 전표번호만들기
            arrSqlText &= " -- 변수 선언 시작                                    " & vbCrLf
            ' Widths and types here decide how SQL converts or truncates the values set below. For
            ' example, 납품일자 is DATE, so the time part written for it is dropped.
            arrSqlText &= "DECLARE @AS접수전표번호           NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @EMP_ID                   NVARCHAR(15)        " & vbCrLf
            arrSqlText &= "DECLARE @접수일시                 DATETIME            " & vbCrLf
            arrSqlText &= "DECLARE @매출처코드               NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @매출처명                 NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @품목코드                 NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @품명                     NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @접수불량유형             NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @접수불량유형기타         NVARCHAR(100)       " & vbCrLf
            arrSqlText &= "DECLARE @납품일자                 DATE                " & vbCrLf
            arrSqlText &= "DECLARE @납품수량                 INT                 " & vbCrLf
            arrSqlText &= "DECLARE @접수불량수량             INT                 " & vbCrLf
            arrSqlText &= "DECLARE @현장담당자               NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @연락처                   NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @현장주소                 NVARCHAR(100)       " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체         NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체담당자   NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체전화     NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체팩스     NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @접수비고            NVARCHAR(100)       " & vbCrLf
            arrSqlText &= "DECLARE @처리상태            INT                 " & vbCrLf
            arrSqlText &= "DECLARE @팩스전송            INT                 " & vbCrLf
            arrSqlText &= "DECLARE @처리일시            DATETIME            " & vbCrLf
            arrSqlText &= "DECLARE @AS처리방법          NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @확정불량원인업체    NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @처리불량유형        NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @처리불량유형기타    NVARCHAR(100)       " & vbCrLf
            arrSqlText &= "DECLARE @처리불량수량        INT                 " & vbCrLf
            arrSqlText &= "DECLARE @처리업체            NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @처리비용            MONEY               " & vbCrLf
            arrSqlText &= "DECLARE @처리비고            NVARCHAR(100)       " & vbCrLf
            arrSqlText &= "DECLARE @처리업체담당자              NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "DECLARE @처리업체전화번호            NVARCHAR(50)        " & vbCrLf
            arrSqlText &= "-- 변수 선언 끝                                                                  " & vbCrLf
            arrSqlText &= "Select                                                                           " & vbCrLf
            ' The next number is the receipt date's yyMM prefix plus a four-digit sequence. By
            ' T-SQL type precedence, 'yyMM' + '0007' joins as text to '24050007', then + 1 turns
            ' it into the integer 24050008, and assigning it to the NVARCHAR variable gives
            ' '24050008'. VB's + between the two Format results is plain string joining.
            arrSqlText &= "    @AS접수전표번호 = '" & Format(dt접수일시.Value, "yy") + Format(dt접수일시.Value, "MM") & "' + B.최종발행순번 + 1 --) AS 신규발행순번     " & vbCrLf
            arrSqlText &= "FROM                                                                             " & vbCrLf
            arrSqlText &= "(                                                                                " & vbCrLf
            arrSqlText &= "	SELECT                                                                          " & vbCrLf
            ' When the month has no slips yet, MAX returns NULL, RIGHT keeps it NULL, and ISNULL
            ' supplies '0000'. The first slip of the month therefore ends in 0001.
            arrSqlText &= "		ISNULL(RIGHT(A.최종전표번호,4),'0000') AS 최종발행순번                      " & vbCrLf
            arrSqlText &= "	FROM                                                                            " & vbCrLf
            arrSqlText &= "		(                                                                           " & vbCrLf
            arrSqlText &= "		SELECT MAX([AS접수전표번호]) AS 최종전표번호                                " & vbCrLf
            arrSqlText &= "		FROM   [QCAS]                                                               " & vbCrLf
            ' The search is limited to the receipt month by comparing strings between yyMM0000 and
            ' yyMM9999. The month comes from dt접수일시, not from the clock, so a back-dated receipt
            ' is numbered within its own month.
            arrSqlText &= "		WHERE  [AS접수전표번호] >= '" & Format(dt접수일시.Value, "yy") + Format(dt접수일시.Value, "MM") & "0000'" & vbCrLf
            arrSqlText &= "		       AND                                                                  " & vbCrLf
            arrSqlText &= "		       [AS접수전표번호] <= '" & Format(dt접수일시.Value, "yy") + Format(dt접수일시.Value, "MM") & "9999'" & vbCrLf
            arrSqlText &= "		) AS A                                                                      " & vbCrLf
            arrSqlText &= ") AS B;                                                                          " & vbCrLf

            ' 데이타 입력

            arrSqlText &= "SET  @emp_id            =   '" & QuoteSqlText(Uid) & "'                                        " & vbCrLf
            ' Date values are written as quoted text in yyyy/MM/dd HH:mm:ss form, and SQL converts
            ' them to the DATETIME variable when the line runs.
            arrSqlText &= "SET  @접수일시          =   '" & Format(dt접수일시.Value, "yyyy/MM/dd HH:mm:ss") & "' " & vbCrLf
            arrSqlText &= "SET  @매출처코드        =   '" & QuoteSqlText(lbl매출처코드.Text) & "'                         " & vbCrLf
            arrSqlText &= "SET  @매출처명          =   '" & QuoteSqlText(txt매출거래처명.Text) & "'                       " & vbCrLf
            arrSqlText &= "SET  @품목코드          =   '" & QuoteSqlText(lbl품목코드.Text) & "'                           " & vbCrLf
            arrSqlText &= "SET  @품명              =   '" & QuoteSqlText(txt품명.Text) & "'                               " & vbCrLf
            ' SelectedValue is the bound value of the chosen item, not its displayed text. With
            ' nothing selected it becomes an empty string through QuoteSqlText.
            arrSqlText &= "SET  @접수불량유형      =   '" & QuoteSqlText(cb접수불량유형.SelectedValue) & "'               " & vbCrLf
            arrSqlText &= "SET  @접수불량유형기타  =   '" & QuoteSqlText(txt접수불량기타.Text.Trim) & "'                  " & vbCrLf
            ' A hidden delivery-date picker stores NULL; a visible one stores its value. IIf
            ' evaluates both branches, so Format runs even when NULL is chosen.
            arrSqlText &= "SET  @납품일자          =    " & IIf(dt납품일자.Visible, "'" & Format(dt납품일자.Value, "yyyy/MM/dd HH:mm:ss") & "' ", "NULL") & vbCrLf
            ' Numeric controls are written without quotes, so each Value must render as a valid
            ' T-SQL number, or the whole batch fails when it runs.
            arrSqlText &= "SET  @납품수량          =    " & txt납품수량.Value & "                           " & vbCrLf
            arrSqlText &= "SET  @접수불량수량      =    " & txt접수불량수량.Value & "                       " & vbCrLf
            arrSqlText &= "SET  @현장담당자        =   '" & QuoteSqlText(txt현장담당자.Text) & "'                         " & vbCrLf
            arrSqlText &= "SET  @연락처            =   '" & QuoteSqlText(txt현장담당자연락처.Text) & "'                   " & vbCrLf
            arrSqlText &= "SET  @현장주소          =   '" & QuoteSqlText(txt현장주소.Text) & "'                           " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체  =   '" & QuoteSqlText(txt추정불량원인업체.Text) & "'                   " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체담당자  =   '" & QuoteSqlText(lbl추정불량원인업체코드담당자.Text) & "'   " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체전화    =   '" & QuoteSqlText(lbl추정불량원인업체전화.Text) & "'         " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체팩스    =   '" & QuoteSqlText(lbl추정불량원인업체팩스.Text) & "'         " & vbCrLf
            arrSqlText &= "SET  @접수비고          =   '" & QuoteSqlText(txt접수비고.Text) & "'                           " & vbCrLf

            ' Maps the radio buttons to 처리상태: 접수 gives 1, 완료 2, 취소 3 and 고객과실 4. The buttons are
            ' tested in that order. If none is checked, the starting value 1 is kept.
            Dim iStatus As Integer = 1
            If rbt접수.Checked Then
                iStatus = 1
            Else
                If rbt완료.Checked Then
                    iStatus = 2
                Else
                    If rbt취소.Checked Then
                        iStatus = 3
                    Else
                        If rbt고객과실.Checked Then
                            iStatus = 4
                        End If
                    End If
                End If
            End If
            ' The fax flag is stored as 1 when the checkbox is ticked and as 0 otherwise.
            Dim iFax As Integer = 0
            If chk팩스전송처리.Checked Then
                iFax = 1
            End If
            arrSqlText &= "SET  @처리상태          =    " & iStatus & "                              " & vbCrLf
            arrSqlText &= "SET  @팩스전송          =    " & iFax & "                                    " & vbCrLf
            ' As with the delivery date, the completion timestamp is NULL whenever its picker is
            ' hidden, so the row's 처리일시 depends on the picker's visibility rather than on the
            ' chosen status.
            arrSqlText &= "SET  @처리일시          =    " & IIf(dt완료일시.Visible, "'" & Format(dt완료일시.Value, "yyyy/MM/dd HH:mm:ss") & "' ", "NULL") & vbCrLf

            arrSqlText &= "SET  @AS처리방법        =   '" & QuoteSqlText(cb처리방법.SelectedValue) & "'                       " & vbCrLf
            arrSqlText &= "SET  @확정불량원인업체  =   '" & QuoteSqlText(txt확정불량원인업체.Text) & "'                   " & vbCrLf
            arrSqlText &= "SET  @처리불량유형      =   '" & QuoteSqlText(cb처리불량유형.SelectedValue) & "'                   " & vbCrLf
            arrSqlText &= "SET  @처리불량유형기타  =   '" & QuoteSqlText(txt처리불량유형기타.Text) & "'                   " & vbCrLf
            arrSqlText &= "SET  @처리불량수량      =    " & txt처리불량수량.Value & "                       " & vbCrLf
            arrSqlText &= "SET  @처리업체          =   '" & QuoteSqlText(txt처리업체.Text) & "'                           " & vbCrLf
            ' Written unquoted into a MONEY variable, so the control's value must format as a
            ' plain number that SQL can parse.
            arrSqlText &= "SET  @처리비용          =    " & txt처리비용.Value & "                           " & vbCrLf
            arrSqlText &= "SET  @처리비고          =    '" & QuoteSqlText(txt처리비고.Text) & "'                          " & vbCrLf
            arrSqlText &= "SET  @처리업체담당자            =    '" & QuoteSqlText(txt처리업체담당자.Text) & "'            " & vbCrLf
            arrSqlText &= "SET  @처리업체전화번호          =    '" & QuoteSqlText(txt처리업체전화번호.Text) & "'          " & vbCrLf

            ' Column order here must match the VALUES list below position by position; adding a
            ' field means adding a DECLARE, a SET, a column and a value in matching places.
            arrSqlText &= "INSERT INTO [QCAS]                              " & vbCrLf
            arrSqlText &= "(                                               " & vbCrLf
            arrSqlText &= "            AS접수전표번호                      " & vbCrLf
            arrSqlText &= "           ,emp_id                              " & vbCrLf
            arrSqlText &= "           ,접수일시                            " & vbCrLf
            arrSqlText &= "           ,매출처코드                          " & vbCrLf
            arrSqlText &= "           ,매출처명                            " & vbCrLf
            arrSqlText &= "           ,품목코드                            " & vbCrLf
            arrSqlText &= "           ,품명                                " & vbCrLf
            arrSqlText &= "           ,접수불량유형                        " & vbCrLf
            arrSqlText &= "           ,접수불량유형기타                    " & vbCrLf
            arrSqlText &= "           ,납품일자                            " & vbCrLf
            arrSqlText &= "           ,납품수량                            " & vbCrLf
            arrSqlText &= "           ,접수불량수량                        " & vbCrLf
            arrSqlText &= "           ,현장담당자                          " & vbCrLf
            arrSqlText &= "           ,연락처                              " & vbCrLf
            arrSqlText &= "           ,현장주소                            " & vbCrLf
            arrSqlText &= "           ,추정불량원인업체                    " & vbCrLf
            arrSqlText &= "           ,추정불량원인업체담당자              " & vbCrLf
            arrSqlText &= "           ,추정불량원인업체전화                " & vbCrLf
            arrSqlText &= "           ,추정불량원인업체팩스                " & vbCrLf
            arrSqlText &= "           ,접수비고                            " & vbCrLf
            arrSqlText &= "           ,처리상태                            " & vbCrLf
            arrSqlText &= "           ,팩스전송                            " & vbCrLf
            arrSqlText &= "           ,처리일시                            " & vbCrLf
            arrSqlText &= "           ,AS처리방법                          " & vbCrLf
            arrSqlText &= "           ,확정불량원인업체                    " & vbCrLf
            arrSqlText &= "           ,처리불량유형                        " & vbCrLf
            arrSqlText &= "           ,처리불량유형기타                    " & vbCrLf
            arrSqlText &= "           ,처리불량수량                        " & vbCrLf
            arrSqlText &= "           ,처리업체                            " & vbCrLf
            arrSqlText &= "           ,처리비용                            " & vbCrLf
            arrSqlText &= "           ,처리비고                            " & vbCrLf
            arrSqlText &= "           ,처리업체담당자                      " & vbCrLf
            arrSqlText &= "           ,처리업체전화번호                    " & vbCrLf

            arrSqlText &= ")                                               " & vbCrLf
            arrSqlText &= "    Values                                      " & vbCrLf
            arrSqlText &= "(                                               " & vbCrLf
            arrSqlText &= "             @AS접수전표번호                    " & vbCrLf
            arrSqlText &= "           , @emp_id                            " & vbCrLf
            arrSqlText &= "           , @접수일시                          " & vbCrLf
            arrSqlText &= "           , @매출처코드                        " & vbCrLf
            arrSqlText &= "           , @매출처명                          " & vbCrLf
            arrSqlText &= "           , @품목코드                          " & vbCrLf
            arrSqlText &= "           , @품명                              " & vbCrLf
            arrSqlText &= "           , @접수불량유형                      " & vbCrLf
            arrSqlText &= "           , @접수불량유형기타                  " & vbCrLf
            arrSqlText &= "           , @납품일자                          " & vbCrLf
            arrSqlText &= "           , @납품수량                          " & vbCrLf
            arrSqlText &= "           , @접수불량수량                      " & vbCrLf
            arrSqlText &= "           , @현장담당자                        " & vbCrLf
            arrSqlText &= "           , @연락처                            " & vbCrLf
            arrSqlText &= "           , @현장주소                          " & vbCrLf
            arrSqlText &= "           , @추정불량원인업체                  " & vbCrLf
            arrSqlText &= "           , @추정불량원인업체담당자            " & vbCrLf
            arrSqlText &= "           , @추정불량원인업체전화              " & vbCrLf
            arrSqlText &= "           , @추정불량원인업체팩스              " & vbCrLf
            arrSqlText &= "           , @접수비고                          " & vbCrLf
            arrSqlText &= "           , @처리상태                          " & vbCrLf
            arrSqlText &= "           , @팩스전송                          " & vbCrLf
            arrSqlText &= "           , @처리일시                          " & vbCrLf
            arrSqlText &= "           , @AS처리방법                        " & vbCrLf
            arrSqlText &= "           , @확정불량원인업체                  " & vbCrLf
            arrSqlText &= "           , @처리불량유형                      " & vbCrLf
            arrSqlText &= "           , @처리불량유형기타                  " & vbCrLf
            arrSqlText &= "           , @처리불량수량                      " & vbCrLf
            arrSqlText &= "           , @처리업체                          " & vbCrLf
            arrSqlText &= "           , @처리비용                          " & vbCrLf
            arrSqlText &= "           , @처리비고                          " & vbCrLf
            arrSqlText &= "           , @처리업체담당자                    " & vbCrLf
            arrSqlText &= "           , @처리업체전화번호                  " & vbCrLf
            arrSqlText &= ");                                              " & vbCrLf
            arrSqlText &= "    /* --================================================ */       " & vbCrLf
            ' The final SELECT returns the generated slip number as the batch's only result set,
            ' so the caller can learn which number was assigned.
            arrSqlText &= "SELECT @AS접수전표번호;                                            " & vbCrLf
            ' Writes the finished script to the debug output so it can be inspected or run by
            ' hand.
            System.Diagnostics.Debug.Print(arrSqlText)
            ReturnVal = arrSqlText

        Catch ex As Exception
            ' Any exception while reading controls or formatting values leaves the result empty,
            ' so callers have to treat "" as a failed build.
            Debug.Print(ex.Message)
            ReturnVal = ""
        End Try
        ' Prints whatever text was built, even when the Catch branch has emptied the returned
        ' value.
        Debug.Print(arrSqlText)
        Return ReturnVal
    End Function
    ''' <summary>
    ''' Returns one batch that rewrites the editable columns of an existing QCAS row, located by the
    ''' slip number shown on the form, and then selects that number. Returns an empty string if
    ''' building throws.
    ''' </summary>
    Private Function MakeSqlUpdate() As String
        Dim ReturnVal As String
        Dim arrSqlText As String
        arrSqlText = ""
        ReturnVal = ""

        Try
            arrSqlText &= "-- 변수 선언 시작                                " & vbCrLf
            arrSqlText &= "-- 변수 선언 시작                                " & vbCrLf
            ' @MOD_SLIP_NO is the key of the row to change. @EMP_ID and @접수일시 are declared but
            ' never set or written, so the update leaves the employee, receipt time and slip
            ' number of the row as they were.
            arrSqlText &= "DECLARE @MOD_SLIP_NO            NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @EMP_ID                 NVARCHAR(15)     " & vbCrLf
            arrSqlText &= "DECLARE @접수일시               DATETIME         " & vbCrLf
            arrSqlText &= "DECLARE @매출처코드             NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @매출처명               NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @품목코드               NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @품명                   NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @접수불량유형           NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @접수불량유형기타       NVARCHAR(100)    " & vbCrLf
            arrSqlText &= "DECLARE @납품일자               DATE             " & vbCrLf
            arrSqlText &= "DECLARE @납품수량               INT              " & vbCrLf
            arrSqlText &= "DECLARE @접수불량수량           INT              " & vbCrLf
            arrSqlText &= "DECLARE @현장담당자             NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @연락처                 NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @현장주소               NVARCHAR(100)    " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체         NVARCHAR(50)   " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체담당자   NVARCHAR(50)   " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체전화     NVARCHAR(50)   " & vbCrLf
            arrSqlText &= "DECLARE @추정불량원인업체팩스     NVARCHAR(50)   " & vbCrLf
            arrSqlText &= "DECLARE @접수비고               NVARCHAR(100)    " & vbCrLf
            arrSqlText &= "DECLARE @처리상태               INT              " & vbCrLf
            arrSqlText &= "DECLARE @팩스전송               INT              " & vbCrLf
            arrSqlText &= "DECLARE @처리일시               DATETIME         " & vbCrLf
            arrSqlText &= "DECLARE @AS처리방법             NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @확정불량원인업체       NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @처리불량유형           NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @처리불량유형기타       NVARCHAR(100)    " & vbCrLf
            arrSqlText &= "DECLARE @처리불량수량           INT              " & vbCrLf
            arrSqlText &= "DECLARE @처리업체               NVARCHAR(50)     " & vbCrLf
            arrSqlText &= "DECLARE @처리비용               MONEY            " & vbCrLf
            arrSqlText &= "DECLARE @처리비고               NVARCHAR(100)    " & vbCrLf
            arrSqlText &= "DECLARE @처리업체담당자              nvarchar(50)        " & vbCrLf
            arrSqlText &= "DECLARE @처리업체전화번호            nvarchar(50)        " & vbCrLf

            ' The slip number is trimmed before quoting, so stray spaces around the label text do
            ' not stop the WHERE clause from matching.
            arrSqlText &= "SET @MOD_SLIP_NO            = '" & QuoteSqlText(lbl전표번호.Text.Trim) & "'                " & vbCrLf
            arrSqlText &= "SET @매출처코드             = '" & QuoteSqlText(lbl매출처코드.Text) & "'                   " & vbCrLf
            arrSqlText &= "SET @매출처명               = '" & QuoteSqlText(txt매출거래처명.Text) & "'                 " & vbCrLf
            arrSqlText &= "SET @품목코드               = '" & QuoteSqlText(lbl품목코드.Text) & "'                     " & vbCrLf
            arrSqlText &= "SET @품명                   = '" & QuoteSqlText(txt품명.Text) & "'                         " & vbCrLf

            ' These SETs use the same controls and conversions as the insert script, so both paths
            ' store a field the same way.
            arrSqlText &= "SET @접수불량유형       = '" & QuoteSqlText(cb접수불량유형.SelectedValue) & "'         " & vbCrLf
            arrSqlText &= "SET @접수불량유형기타       = '" & QuoteSqlText(txt접수불량기타.Text.Trim) & "'            " & vbCrLf
            arrSqlText &= "SET @납품일자               =  " & IIf(dt납품일자.Visible, "'" & Format(dt납품일자.Value, "yyyy/MM/dd HH:mm:ss") & "' ", "NULL") & vbCrLf
            arrSqlText &= "SET @납품수량               =  " & txt납품수량.Value & "                     " & vbCrLf
            arrSqlText &= "SET @접수불량수량           =  " & txt접수불량수량.Value & "                 " & vbCrLf
            arrSqlText &= "SET @현장담당자             = '" & QuoteSqlText(txt현장담당자.Text) & "'                 " & vbCrLf
            arrSqlText &= "SET @연락처                 = '" & QuoteSqlText(txt현장담당자연락처.Text) & "'             " & vbCrLf
            arrSqlText &= "SET @현장주소               = '" & QuoteSqlText(txt현장주소.Text) & "'                     " & vbCrLf
            arrSqlText &= "SET @추정불량원인업체       = '" & QuoteSqlText(txt추정불량원인업체.Text) & "'             " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체담당자  =   '" & QuoteSqlText(lbl추정불량원인업체코드담당자.Text) & "'   " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체전화    =   '" & QuoteSqlText(lbl추정불량원인업체전화.Text) & "'         " & vbCrLf
            arrSqlText &= "SET  @추정불량원인업체팩스    =   '" & QuoteSqlText(lbl추정불량원인업체팩스.Text) & "'         " & vbCrLf
            arrSqlText &= "SET @접수비고               = '" & QuoteSqlText(txt접수비고.Text) & "'                     " & vbCrLf

            ' Same status mapping as in MakeSqlNew: 1 to 4 in button order, with 1 kept when no
            ' button is checked.
            Dim iStatus As Integer = 1
            If rbt접수.Checked Then
                iStatus = 1
            Else
                If rbt완료.Checked Then
                    iStatus = 2
                Else
                    If rbt취소.Checked Then
                        iStatus = 3
                    Else
                        If rbt고객과실.Checked Then
                            iStatus = 4
                        End If
                    End If
                End If
            End If
            Dim iFax As Integer = 0
            If chk팩스전송처리.Checked Then
                iFax = 1
            End If
            arrSqlText &= "SET @처리상태               =    " & iStatus & "                              " & vbCrLf
            arrSqlText &= "SET @팩스전송               =    " & iFax & "                                    " & vbCrLf
            ' A hidden completion picker clears 처리일시 to NULL on update, even if the row had a
            ' timestamp before.
            arrSqlText &= "SET @처리일시               = " & IIf(dt완료일시.Visible, "'" & Format(dt완료일시.Value, "yyyy/MM/dd HH:mm:ss") & "' ", "NULL") & vbCrLf
            arrSqlText &= "SET @AS처리방법             = '" & QuoteSqlText(cb처리방법.SelectedValue) & "'             " & vbCrLf
            arrSqlText &= "SET @확정불량원인업체       = '" & QuoteSqlText(txt확정불량원인업체.Text) & "'             " & vbCrLf
            arrSqlText &= "SET @처리불량유형           = '" & QuoteSqlText(cb처리불량유형.SelectedValue) & "'         " & vbCrLf
            arrSqlText &= "SET @처리불량유형기타       = '" & QuoteSqlText(txt처리불량유형기타.Text) & "'             " & vbCrLf

            arrSqlText &= "SET @처리불량수량           =  " & txt처리불량수량.Value & "                  " & vbCrLf
            arrSqlText &= "SET @처리업체               = '" & QuoteSqlText(txt처리업체.Text) & "'                     " & vbCrLf
            arrSqlText &= "SET @처리비용               =  " & txt처리비용.Value & "                     " & vbCrLf
            arrSqlText &= "SET @처리비고               = '" & QuoteSqlText(txt처리비고.Text) & "'                     " & vbCrLf
            arrSqlText &= "SET  @처리업체담당자            =    '" & QuoteSqlText(txt처리업체담당자.Text) & "'            " & vbCrLf
            arrSqlText &= "SET  @처리업체전화번호          =    '" & QuoteSqlText(txt처리업체전화번호.Text) & "'          " & vbCrLf

            ' Every listed column is overwritten from the form, including ones the user did not
            ' touch. A control left empty therefore replaces stored text with an empty string.
            arrSqlText &= "UPDATE [dbo].[QCAS]                                          " & vbCrLf
            arrSqlText &= "SET                                                          " & vbCrLf
            arrSqlText &= "        [매출처코드]             = @매출처코드               " & vbCrLf
            arrSqlText &= "      , [매출처명]               = @매출처명                 " & vbCrLf
            arrSqlText &= "      , [품목코드]               = @품목코드                 " & vbCrLf
            arrSqlText &= "      , [품명]                   = @품명                     " & vbCrLf
            arrSqlText &= "      , [접수불량유형]           = @접수불량유형             " & vbCrLf
            arrSqlText &= "      , [접수불량유형기타]       = @접수불량유형기타         " & vbCrLf
            arrSqlText &= "      , [납품일자]               = @납품일자                 " & vbCrLf
            arrSqlText &= "      , [납품수량]               = @납품수량                 " & vbCrLf
            arrSqlText &= "      , [접수불량수량]           = @접수불량수량             " & vbCrLf
            arrSqlText &= "      , [현장담당자]             = @현장담당자               " & vbCrLf
            arrSqlText &= "      , [연락처]                 = @연락처                   " & vbCrLf
            arrSqlText &= "      , [현장주소]               = @현장주소                 " & vbCrLf
            arrSqlText &= "      , [추정불량원인업체]       = @추정불량원인업체         " & vbCrLf
            arrSqlText &= "      , [추정불량원인업체담당자] = @추정불량원인업체담당자   " & vbCrLf
            arrSqlText &= "      , [추정불량원인업체전화]   = @추정불량원인업체전화     " & vbCrLf
            arrSqlText &= "      , [추정불량원인업체팩스]   = @추정불량원인업체팩스     " & vbCrLf
            arrSqlText &= "      , [접수비고]               = @접수비고                    " & vbCrLf
            arrSqlText &= "      , [처리상태]               = @처리상태                    " & vbCrLf
            arrSqlText &= "      , [팩스전송]               = @팩스전송                    " & vbCrLf
            arrSqlText &= "      , [처리일시]               = @처리일시                    " & vbCrLf
            arrSqlText &= "      , [AS처리방법]             = @AS처리방법                  " & vbCrLf
            arrSqlText &= "      , [확정불량원인업체]       = @확정불량원인업체            " & vbCrLf
            arrSqlText &= "      , [처리불량유형]           = @처리불량유형                " & vbCrLf
            arrSqlText &= "      , [처리불량유형기타]       = @처리불량유형기타            " & vbCrLf
            arrSqlText &= "      , [처리불량수량]           = @처리불량수량                " & vbCrLf
            arrSqlText &= "      , [처리업체]               = @처리업체                    " & vbCrLf
            arrSqlText &= "      , [처리비용]               = @처리비용                    " & vbCrLf
            arrSqlText &= "      , [처리비고]               = @처리비고                    " & vbCrLf
            arrSqlText &= "      , [처리업체담당자]           =  @처리업체담당자           " & vbCrLf
            arrSqlText &= "      , [처리업체전화번호]         =  @처리업체전화번호         " & vbCrLf
            arrSqlText &= "WHERE                                                           " & vbCrLf
            ' Matches one row by slip number; if no row has that number, nothing changes and the
            ' batch still returns @MOD_SLIP_NO.
            arrSqlText &= "        [AS접수전표번호]         = @MOD_SLIP_NO                 " & vbCrLf
            arrSqlText &= "/* ------------------------------------------------------------------------  */   " & vbCrLf
            ' Returns the slip number that was updated as a single value, in the same way the
            ' insert script returns its new number.
            arrSqlText &= "SELECT @MOD_SLIP_NO;                                                              " & vbCrLf

            ReturnVal = arrSqlText
        Catch ex As Exception
            ' On failure the returned script is empty, and the partly built text is still printed
            ' below for inspection.
            Debug.Print(ex.Message)
            ReturnVal = ""
        End Try
        Debug.Print(arrSqlText)
        Return ReturnVal
    End Function
    ''' <summary>
    ''' Sets up the month selectors and the date range, connects and fills the data tables, then
    ''' restores the print options. A wait cursor is shown while this runs.
    ''' </summary>
    Private Sub fmSlipQcAs_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' The year box starts at the current year, and the month list holds twelve entries from 1월
        ' to 12월, so list index 0 means January.
        udResultYear.Value = Now.Year
        For Idx As Integer = 1 To 12
            cbResultMonth.Items.Add(Idx & "월")
        Next

        ' Selects the current month: list index is month minus one.
        cbResultMonth.SelectedIndex = Now.Month - 1
        LoadComplete = True
        ' The range is built from a year-month-01 string; Format with "0#" pads the month, so
        ' index 4 gives 05. The two helpers return strings that are later passed through CDate.
        ResultDateFrist = DateFirstDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-" & "01")
        ResultDateLast = DateLastDayOfString(udResultYear.Value & "-" & Format(cbResultMonth.SelectedIndex + 1, "0#") & "-" & "01")
        Debug.Print(ResultDateFrist & "    " & ResultDateLast)


        ' Each adapter's connection string has to be set before its first Fill, so every query
        ' uses the application's shared connection. ClearBeforeFill makes a refill replace the
        ' table's rows instead of adding to them.
        QCAS_불량유형TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        QCAS_불량유형TableAdapter.ClearBeforeFill = True

        ' The 처리방법 adapter gets the same connection setup before it is filled below.
        QCAS_처리방법TableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        QCAS_처리방법TableAdapter.ClearBeforeFill = True

        미처리QCTableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        미처리QCTableAdapter.ClearBeforeFill = True

        월간처리완료QCTableAdapter.Connection.ConnectionString = SqlConnectString.ConnectionString
        월간처리완료QCTableAdapter.ClearBeforeFill = True

        ' Fills the 처리방법 and 불량유형 lookup tables, which the combo boxes read through SelectedValue
        ' when the scripts are built.
        Me.QCAS_처리방법TableAdapter.Fill(Me.VELTAFEN21DBDataSet.QCAS_처리방법)
        Me.QCAS_불량유형TableAdapter.Fill(Me.VELTAFEN21DBDataSet.QCAS_불량유형)

        ' Loads the list of open items with no filter, then the items processed in the selected
        ' month, using the range computed above converted with CDate.
        Me.미처리QCTableAdapter.Fill(Me.VELTAFEN21DBDataSet.미처리QC)
        Me.월간처리완료QCTableAdapter.FillByMonthProcessed(Me.VELTAFEN21DBDataSet.월간처리완료QC, CDate(ResultDateFrist), CDate(ResultDateLast))

        ' 전표 자동인쇄 유무확인
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_AUTOPRINT_AS", "0") = "1" Then
            ' The auto-print box is checked only when the registry value reads exactly "1". If the
            ' value is missing, the "0" passed as the default leaves the box cleared.
            chkAutoPrint.Checked = True
        Else
            chkAutoPrint.Checked = False
        End If
        ' Print preview follows the same rule: checked only for a stored "1", cleared for any
        ' other value or when the value is absent.
        If Reg_Get_Value("SOFTWARE", REGKEY_APPNAME, "SLIP_PRINTPREVIEW_AS", "0") = "1" Then
            chkPrintPreview.Checked = True
        Else
            chkPrintPreview.Checked = False
        End If

        ' Restores the normal cursor once loading and option restore have finished.
        Me.Cursor = Cursors.Default
    End Sub

End Class
