''' <summary>
''' Module members are shared process-wide; the phone controller stays Nothing until assigned.
''' </summary>
Module ModuleCommonDataWindow

    '#1650 Change Color Tool tip copying
    Public COPYING_FILE_COLOR As Color = Color.FromArgb(255, 150, 150, 150)

    '編集可能セルのアイコンの背景色
    Public gCanEditIconBgColor As Color
    '音声コントローラー
    Public gPrimusPhoneControler As ClassPrimusPhoneControler

    '#2400 control upload
    Public gUploadControlManager As New ClassUploadControlManager

End Module
