' Supports a report form with a result grid and with reading settings out of tag-delimited text.
' Four helper functions each return the text between one named opening and closing tag. When
' extraction fails, they fall back to an empty string or -1. The find box runs a repeating search
' over the result grid: Enter or F3 searches the selected column from lastFindRowPos, the position
' moves past each hit, and editing the text resets it to row 1. ClsJobList pairs a long name with
' a short name.
Imports System.Data.OleDb
Imports System.Math

Partial Public Class fmCustomConditionReport
    Inherits System.Windows.Forms.Form

    Class ClsJobList
        Dim myShortName As String
        Dim myLongName As String

        ''' <summary>
        ''' The long name comes first and the short name second, which is the reverse of the field
        ''' declaration order, so callers must pass them in this order.
        ''' </summary>
        Sub New(ByVal strLongName As String, ByVal strShortName As String)
            myShortName = strShortName
            myLongName = strLongName
        End Sub

        ReadOnly Property ShortName As String
            Get
                ShortName = myShortName
            End Get

        End Property
        ReadOnly Property LongName As String
            Get
                LongName = myLongName
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Returns the integer between the jobindex tags. An empty value, non-numeric text (CDbl
    ''' throws) or a missing closing tag (Mid$ gets a negative length and throws) all give -1, and
    ''' CInt rounds fractional text.
    ''' </summary>
    Private Function GetJobIndex(ByVal s As String) As Integer
        Dim strTemp As String = ""
        Dim intPos1 As Integer
        Dim intPos2 As Integer
        GetJobIndex = -1
        Try
            intPos1 = InStr(s, "<jobindex>", CompareMethod.Text)
            intPos2 = InStr(s, "</jobindex>", CompareMethod.Text)
            ' Tag search ignores case. For "<jobindex>7</jobindex>" the opening tag is at 1 and
            ' the closing tag at 12, so Mid$ starts at 11 with length 1 and returns "7".
            strTemp = Mid$(s, intPos1 + Len("<jobindex>"), intPos2 - (intPos1 + Len("<jobindex>")))
            If (strTemp) = "" Or CDbl(strTemp) = -1 Then
                strTemp = CStr(-1)
            End If

        Catch ex As Exception
            strTemp = CStr(-1)
        End Try
        Debug.Print(strTemp)
        GetJobIndex = CInt(strTemp)
    End Function


    ''' <summary>
    ''' Uses the same extraction as GetJobIndex, but any exception gives an empty string instead of
    ''' -1.
    ''' </summary>
    Private Function GetFieldString(ByVal s As String) As String
        Dim strTemp As String = ""
        Dim intPos1 As Integer
        Dim intPos2 As Integer

        GetFieldString = ""
        Try
            intPos1 = InStr(s, "<field>", CompareMethod.Text)
            intPos2 = InStr(s, "</field>", CompareMethod.Text)
            ' For "<field>Name</field>", the tags are at 1 and 12, so Mid$ starts at 8 with length
            ' 4 and returns "Name".
            strTemp = Mid$(s, intPos1 + Len("<field>"), intPos2 - (intPos1 + Len("<field>")))
        Catch ex As Exception
            strTemp = ""
        End Try
        Debug.Print(strTemp)
        GetFieldString = strTemp
    End Function


    ''' <summary>
    ''' Uses the same extraction pattern for the condition tags, with an empty string on failure.
    ''' </summary>
    Private Function GetConditionString(ByVal s As String) As String
        Dim strTemp As String = ""
        Dim intPos1 As Integer
        Dim intPos2 As Integer

        GetConditionString = ""
        Try
            intPos1 = InStr(s, "<condition>", CompareMethod.Text)
            intPos2 = InStr(s, "</condition>", CompareMethod.Text)
            strTemp = Mid$(s, intPos1 + Len("<condition>"), intPos2 - (intPos1 + Len("<condition>")))
        Catch ex As Exception
            strTemp = ""
        End Try
        Debug.Print(strTemp)
        GetConditionString = strTemp
    End Function


    Private Function GetOrderString(ByVal s As String) As String
        Dim strTemp As String = ""
        Dim intPos1 As Integer
        Dim intPos2 As Integer

        GetOrderString = ""
        Try
            intPos1 = InStr(s, "<order>", CompareMethod.Text)
            intPos2 = InStr(s, "</order>", CompareMethod.Text)
            strTemp = Mid$(s, intPos1 + Len("<order>"), intPos2 - (intPos1 + Len("<order>")))
        Catch ex As Exception
            strTemp = ""
        End Try
        Debug.Print(strTemp)
        GetOrderString = strTemp
    End Function

    ''' <summary>
    ''' Selecting all the text on focus lets the user replace the previous search term just by
    ''' typing.
    ''' </summary>
    Private Sub txtFindList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindList.GotFocus
        txtFindList.SelectAll()
    End Sub

    Private Sub txtFindList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFindList.KeyDown
        Dim sndr As TextBox
        sndr = CType(sender, TextBox)
        Select Case e.KeyCode
            Case Keys.Enter, Keys.F3
                sndr.SelectAll()
                If sndr.Text.Trim = "" Then Exit Sub

                ' A column index of 0 or less means no searchable column is chosen, so the user is
                ' asked to pick one with the mouse and the grid takes focus.
                If grdResult.Col <= 0 Then
                    MessageBox.Show("검색을 원하는 컬럼을 마우스로 선택 후 찾기를 실행하세요.", "검색컬럼 선택안내", MessageBoxButtons.OK)
                    grdResult.Focus()
                    Exit Sub
                End If

                ' Any exception from the search or from setting the row is swallowed, so a failed
                ' search shows no message.
                Try
                    grdResult.Row = grdResult.FindRowRegex(sndr.Text.Trim(), lastFindRowPos, grdResult.Col, True)
                    grdResult.TopRow = grdResult.Row
                    ' Starting the next search one row past the hit makes repeated Enter or F3
                    ' presses step through successive matches.
                    lastFindRowPos = grdResult.Row + 1

                    ' Searches restart at row 1 once the next start position passes the last row
                    ' index.
                    If lastFindRowPos >= grdResult.Rows.Count Then
                        lastFindRowPos = 1
                    End If
                Catch exFind As Exception

                End Try

        End Select
    End Sub

    Private Sub txtFindList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFindList.TextChanged
        Try
            ' A changed search term searches again from row 1 instead of continuing from the
            ' previous term's last match.
            lastFindRowPos = 1
        Catch ex As Exception

        End Try


    End Sub

End Class
