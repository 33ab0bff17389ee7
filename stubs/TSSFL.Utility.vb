' Stand-in for the TSSFL utility library (namespace TSSFL.Utility), which no registry serves.
' It holds only the members the program calls.
Imports System.Diagnostics
Imports System.IO

Namespace TSSFL.Utility

    Public Module General
        ''' <summary>True when value equals one of list.</summary>
        Public Function InStrings(ByVal value As String, ByVal ParamArray list() As String) As Boolean
            Return Array.IndexOf(list, value) >= 0
        End Function

        ''' <summary>
        ''' The licence-key check. This stand-in has no licence server and no key format, so it
        ''' refuses every key: the caller's licence values are set to those of the free version.
        ''' </summary>
        Public Function VerifyKey(ByVal key As String, ByVal product As String, ByRef company As String, ByRef user As String,
                                  ByRef email As String, ByRef licType As String, ByRef expire As String, ByRef savedSpent As String) As Boolean
            company = "" : user = "" : email = "" : licType = "F" : expire = "" : savedSpent = ""
            Return False
        End Function
    End Module

    Public Class TFile
        ''' <summary>
        ''' Opens a file or folder as the Windows shell does, through the Explorer stand-in
        ''' (stubs/bin/explorer) with / separators, or starts a program given by name alone ("wab").
        ''' </summary>
        Public Shared Sub ExecFileFolder(ByVal path As String, Optional ByVal style As AppWinStyle = AppWinStyle.NormalFocus)
            Console.WriteLine("open " & path)
            Try
                Dim isPath As Boolean = path.Contains("\") OrElse path.Contains("/")
                Dim info As ProcessStartInfo = If(isPath, New ProcessStartInfo("explorer", """" & path.Replace("\", "/") & """"), New ProcessStartInfo(path))
                info.UseShellExecute = False
                Process.Start(info)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Sub

        Public Shared Function GetSmallIcon(ByVal path As String) As Icon
            Try
                Return New Icon(Icon.ExtractAssociatedIcon(path), 16, 16)
            Catch
                Return New Icon(SystemIcons.Application, 16, 16)
            End Try
        End Function

        ''' <summary>The value of key in [section] of an INI file, or "" when there is none.</summary>
        Public Shared Function ReadIni(ByVal file As String, ByVal section As String, ByVal key As String) As String
            Dim inSection As Boolean = False
            For Each line As String In IO.File.ReadAllLines(file, Text.Encoding.Default)
                Dim s As String = line.Trim
                If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                    inSection = String.Equals(s.Substring(1, s.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso s.Contains("=") Then
                    If String.Equals(s.Substring(0, s.IndexOf("=")).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                        Return s.Substring(s.IndexOf("=") + 1).Trim
                    End If
                End If
            Next
            Return ""
        End Function
    End Class

    ''' <summary>English names as a mail Date header writes them.</summary>
    Public Class TDateTime
        ''' <param name="weekday">1 is Sunday.</param>
        Public Shared Function GetEnglishWeekdayName(ByVal weekday As Integer) As String
            Return Globalization.CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedDayNames(weekday - 1)
        End Function

        Public Shared Function GetEnglishMonthName(ByVal month As Integer) As String
            Return Globalization.CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedMonthNames(month - 1)
        End Function
    End Class

End Namespace
