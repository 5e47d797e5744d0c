' Stand-in for the host application's report types, which the host hands the plug-in.
' It holds only the members that ClassDll uses; it is not the host's own assembly.
Namespace Up818.Report

    Public Enum gOper
        MainInit
        ClrStatusOfExtrang
        CheckIdNor
        CheckIdNand
        PresetDll
        uNone
        uDeviceConfig
        uFlashReadRegister
        uFlashWriteRegister
        uUserWork
    End Enum

    Public Enum gErr
        MainOk
        MainCheckId
        DllPleaseSelect
        DllOk
        DllAborted
        ssNormal
        ssErr
        ssNotBegin
        OK
        rErr
        Other
        uNone
        uUser
    End Enum

    Public Enum gChips
        sChipsNormalFlash
        U15
        U16
        U17
        U18
        U19
    End Enum

    Public Structure gReportStructure
        Public Oper As gOper
        Public Err As gErr
        Public Persent As Long
        Public ClsId As Long
        Public Ce As Long
        Public StatCountable As Boolean
        Public StatCountTime As Long
        Public FlashDoWorkAgain As Boolean
        Public PinColor() As Long
        Public PinLogic() As Long
        Public PinTouch() As Long
        Public Str() As String
        Public MdErr() As gErr
    End Structure

End Namespace
