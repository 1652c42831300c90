' Reads the process command line to detect a repair switch and an import file path ending in one
' of the extensions defined in Import. Each query re-reads the arguments through
' GetFromEnvironment. ContainsImportFileName and GetImportFileName use the same extension test, so
' GetImportFileName finds a file whenever ContainsImportFileName reports True.
Option Compare Text

Public Class CommandLineArguments

    Private Const REPAIR_MODE_ARGUMENT As String = "-repair"
    Private Const LIMITS_AND_ABELING_MODE_ARGUMENT As String = "labeling"

    ''' <summary>
    ''' Option Compare Text already makes the = comparison case-insensitive, so any casing of
    ''' -repair matches.
    ''' </summary>
    Public Shared Function IsRepairModeRequested() As Boolean
        Dim args() As String = GetFromEnvironment()

        For Each arg As String In args
            If arg.ToLower = REPAIR_MODE_ARGUMENT Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Shared Function ContainsImportFileName() As Boolean
        Dim args() As String = GetFromEnvironment()

        For Each arg As String In args
            If arg.EndsWith(Import.FILEEXTENSION_XML_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Or arg.EndsWith(Import.FILEEXTENSION_PDF_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' Returns the first matching argument in command-line order, or an empty string when no
    ''' argument ends in .xml or .pdf.
    ''' </summary>
    Public Shared Function GetImportFileName() As String
        Dim args() As String = GetFromEnvironment()

        For Each arg As String In args
            If arg.EndsWith(Import.FILEEXTENSION_XML_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Or arg.EndsWith(Import.FILEEXTENSION_PDF_DOCUMENT, StringComparison.CurrentCultureIgnoreCase) Then
                Return arg
            End If
        Next

        Return String.Empty
    End Function

    Public Shared Function GetFromEnvironment() As String()

        ' With only the process name present, an empty array is returned; otherwise the whole
        ' array, including element 0, is returned and scanned by the callers.
        If System.Environment.GetCommandLineArgs.Length > 1 Then
            'There is 1 ore more Arguments passed (argument 0 is the name of the process
            GetFromEnvironment = System.Environment.GetCommandLineArgs

        Else
            'There are no arguments passed in anyway
            GetFromEnvironment = New String() {}

        End If

    End Function

End Class
