' Stand-in for VB6.Format of the Visual Basic 6 compatibility library
' (Microsoft.VisualBasic.Compatibility), which can't be had here. Only date masks are handled:
' d, dd, m, mm (the month), yy and yyyy; every other character is copied as it stands.
Imports System.Text

Namespace Microsoft.VisualBasic.Compatibility

    Public Module VB6

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Dim value As Date = CDate(Expression)
            Dim result As New StringBuilder()
            Dim i As Integer = 0
            Do While i < Style.Length
                Dim c As Char = Char.ToLower(Style(i))
                Dim run As Integer = 1
                Do While i + run < Style.Length AndAlso Char.ToLower(Style(i + run)) = c
                    run += 1
                Loop
                Select Case c
                    Case "d"c
                        result.Append(If(run = 1, value.Day.ToString(), value.Day.ToString("00")))
                    Case "m"c
                        result.Append(If(run = 1, value.Month.ToString(), value.Month.ToString("00")))
                    Case "y"c
                        result.Append(If(run >= 4, value.Year.ToString("0000"), (value.Year Mod 100).ToString("00")))
                    Case Else
                        result.Append(Style(i), run)
                End Select
                i += run
            Loop
            Return result.ToString()
        End Function

    End Module

End Namespace
