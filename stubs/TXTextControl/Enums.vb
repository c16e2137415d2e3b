' Stands in for TX Text Control's enumerations and SaveSettings (namespace TXTextControl), as LoadCap's report code uses them.
Namespace TXTextControl

    Public Enum EditMode
        Edit = 0
        ReadAndSelect = 1
    End Enum

    ' Numbering 1-4 matches LoadCap's Class_TX.EnumAlign, which is assigned into it.
    Public Enum HorizontalAlignment
        Left = 1
        Right = 2
        Center = 3
        Justify = 4
    End Enum

    ' Numbering 1-5 matches LoadCap's Class_TX.TabType, which is assigned into it.
    Public Enum TabType
        LeftTab = 1
        RightTab = 2
        CenterTab = 3
        DecimalTab = 4
        RightBorderTab = 5
    End Enum

    Public Enum StreamType
        PlainText = 1
        RichTextFormat = 2
        InternalUnicodeFormat = 3
        WordprocessingML = 4
        AdobePDF = 5
    End Enum

    Public Enum ImageSaveMode
        Auto = 0
        Jpeg = 1
    End Enum

    Public Enum HeaderFooterType
        Header = 1
        FirstPageHeader = 2
        Footer = 4
        FirstPageFooter = 8
    End Enum

    Public Enum NumberFormat
        ArabicNumbers = 1
    End Enum

    Public Class SaveSettings
        ' Kept for the caller; images are written as PNG in RTF whatever is asked.
        Public Property ImageSaveMode As ImageSaveMode
    End Class

End Namespace
