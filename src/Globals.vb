''' <summary>
''' Formats numbers for display to the number of significant figures in the shared SigFigs field.
''' GetSigFigs loads that field from a per-user registry preference, keyed by the major and minor
''' parts of a version string. FormatValue reads SigFigs on each call, so it uses the default of 6
''' until GetSigFigs has succeeded.
''' </summary>
Module Globals
    Public SigFigs As Integer = 6

    Public Function FormatValue(ByVal theValue As Double) As String
        Dim sFormat As String
        Dim valueToFormat As Double
        Dim absValue As Double

        sFormat = New String(Convert.ToChar("#"), 1) + "." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 1, 0)) + "e+000"
        ' Rounds to SigFigs significant figures by formatting in scientific notation and parsing
        ' back; with 6, 1234.5678 gives "1.23457e+003" and then 1234.57.
        valueToFormat = Convert.ToDouble(Format(theValue, sFormat))

        absValue = Math.Abs(valueToFormat)

        If absValue = 0 Then
            FormatValue = Format(valueToFormat, "0.0")
        ElseIf absValue < 0.001 Then
            FormatValue = Format(valueToFormat, "#." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 1, 0)) + "e+00")
        ElseIf absValue < 1 Then
            FormatValue = Format(valueToFormat, "0." + New String(Convert.ToChar("#"), SigFigs))
        ElseIf absValue < 10 Then
            FormatValue = Format(valueToFormat, "#." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 1, 0)))
        ElseIf absValue < 100 Then
            FormatValue = Format(valueToFormat, "##." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 2, 0)))
        ElseIf absValue < 1000 Then
            FormatValue = Format(valueToFormat, "###." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 3, 0)))
        ElseIf absValue < 10000 Then
            ' With SigFigs 6, the rounded 1234.57 falls in this band and "####.##" shows it as
            ' 1234.57.
            FormatValue = Format(valueToFormat, "####." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 4, 0)))
        ElseIf absValue < 100000 Then
            FormatValue = Format(valueToFormat, "#####." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 5, 0)))
        Else
            FormatValue = Format(valueToFormat, "#." + New String(Convert.ToChar("#"), Math.Max(SigFigs - 1, 0)) + "e+00")
        End If
    End Function

    Public Sub GetSigFigs(ByVal acmObject As Object)
        Dim versionSplit() As String
        Dim preferences As Microsoft.Win32.RegistryKey = Nothing

        If (acmObject Is Nothing) Then Exit Sub

        Try
            versionSplit = System.Text.RegularExpressions.Regex.Split(acmObject.Version, "\.")

            ' Only the first two version parts choose the key. If the key is missing, preferences
            ' stays Nothing, GetValue throws, and the catch sets 6.
            preferences = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\BelneLia\AMSystem\" + versionSplit(0) + "." + versionSplit(1) + "\Settings\Preferences", False)
            SigFigs = Math.Max(CInt(preferences.GetValue("SigFig")), 1)

            ' A stored value of zero or less gives 6 rather than the clamped 1.
            If CInt(preferences.GetValue("SigFig")) < 1 Then
                SigFigs = 6
            End If
        Catch ex As Exception
            'If anything goes wrong, then set sig figs to 6
            SigFigs = 6
        Finally
            If preferences IsNot Nothing Then preferences.Close()
        End Try
    End Sub
End Module
