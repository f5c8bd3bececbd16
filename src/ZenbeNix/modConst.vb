' Table sizes for cameras, half-hour cells and date ranges, plus result codes with FT_OK as -1.
Namespace ZenbeNix
Module modConst
    Public Const MAX_NUMBER_OF_CAMERAS As Integer = 16
    Public Const MAX_NUMBER_OF_DAYS As Integer = 48
    Public Const MAX_NUMBER_OF_DATES As Integer = 5
    Public Const FT_OK As Integer = -1
    Public Const FT_ERROR As Integer = 0

End Module
End Namespace
