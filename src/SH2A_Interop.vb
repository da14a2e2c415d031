''' <summary>
''' Each command code fits in one byte.
''' </summary>
Friend Enum LanCmd As Byte
    GetData = &H30 '패드 정보 얻어 오기 
    PenColor = &H31 '펜색 설정
    PenSize = &H32 '펜 크기 설정
    LcdClear = &H33 '화면 클리어
    TextMsg = &H34 '화면에 문자열 출력
    Calibration = &H35 '화면 터치 캘리브래이션
End Enum

''' <summary>
''' Separate bits, so Calibration and PenDown can both be set.
''' </summary>
<Flags()> _
Friend Enum LanCmdFlag
    None = &H0
    Calibration = &H40
    PenDown = &H80
End Enum
