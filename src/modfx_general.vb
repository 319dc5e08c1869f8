' Turns a byte count into a short readable size string and holds app-wide values: the application
' name and the user's Documents folder path. Numeric2Bytes finds the largest power of 1024 that
' the value reaches and divides by it. It passes the result to ThreeNonZeroDigits, which keeps
' about three significant digits, and then adds the matching suffix.
Imports nsoftware.System


Imports nsoftware.IPWorks

Imports System.Data.SqlClient
Imports Microsoft.Win32


Module modfx_general

    '' ** App details
    Public Application_Name = "Override TalviRa Live Website Back-up v3"

    Public MyDocumentsFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)


    '' ** Return appropriate byte-string with most accurate suffix
    Public Function Numeric2Bytes(ByVal b As Double) As String
        Dim suffixArray(8) As String
        Dim n As Integer
        Dim numStr As String

        '' ** Set the suffixes
        suffixArray(0) = "Bytes"
        suffixArray(1) = "KB"
        suffixArray(2) = "MB"
        suffixArray(3) = "GB"
        suffixArray(4) = "TB"
        suffixArray(5) = "PB"
        suffixArray(6) = "EB"
        suffixArray(7) = "ZB"
        suffixArray(8) = "YB"

        ' Counting down from YB means the first power of 1024 that b reaches is the largest one.
        ' The n = 0 case catches values below 1, such as zero, so they still get "Bytes". Example:
        ' 1536 fails at MB but passes at KB, giving 1.5, which formats as "1.50 KB".
        For n = UBound(suffixArray) To 0 Step -1
            If b >= (1024 ^ n) OrElse n = 0 Then
                numStr = (ThreeNonZeroDigits(b / (1024 ^ n))) & " " & suffixArray(n)
                Exit For
            End If
        Next n

        Return numStr

    End Function

    Private Function ThreeNonZeroDigits(ByVal value As Double) As String
        ' Example: 151.2 gives "151", 15.26 gives "15.3", and 1.5 gives "1.50".
        If value >= 100 Then
            '' ** No digits after the decimal.
            Return Format(CInt(value))
        ElseIf value >= 10 Then
            '' ** One digit after the decimal.
            Return Format(value, "0.0")
        Else
            '' ** Two digits after the decimal.
            Return Format(value, "0.00")
        End If
    End Function


End Module
