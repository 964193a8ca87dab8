''' <summary>
''' Project-wide company name, window title and update settings. FORM_TITEL is a plain field rather
''' than a constant, so code can change the title at run time.
''' </summary>
Public Module modConstants

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' XML Editor Project Constants
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    ' company name
    Public Const THECOMPANYNAME As String = "TALRATRA"

    Public FORM_TITEL As String = "TALRATRA XML-Editor"
    Public Const UPDATEAVAILABLE As Boolean = True
    Public Const UPDATEURL As String = "http://www.talratra.example"

End Module
