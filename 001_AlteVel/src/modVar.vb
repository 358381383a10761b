''' <summary>
''' 화면들이 modVar.X 로도, 그냥 X 로도 부르는 공용 열거형.
''' </summary>
Module modVar
    ''' <summary>저장 방식 : 신규 저장 / 수정 저장</summary>
    Public Enum EnumSaveType
        TypeNewSave
        TypeUpdateSave
    End Enum

    ''' <summary>전표 편집 상태 : 신규 입력 / 수정</summary>
    Public Enum SlipEditStatType
        SlipNewInput
        SlipModify
    End Enum

    ''' <summary>전표 목록에 추가하는 방식 : 끝에 추가 / 새로 작성</summary>
    Public Enum SlipListAddType
        AddLast
        AddNew
    End Enum
End Module
