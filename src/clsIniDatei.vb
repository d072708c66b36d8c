''' <summary>
''' INI-Datei lesen (ohne kernel32): Wert von "key=" in "[section]" der Datei Pfad.
''' </summary>
Public Class clsIniDatei
    Public Pfad As String

    ''' <summary>
    ''' Reads the whole file on each call and scans it top to bottom. The first matching key line in
    ''' the matching section wins. A missing file, section or key gives Standardwert.
    ''' </summary>
    Public Function WertLesen(ByVal Sektion As String, ByVal Schluessel As String, ByVal Standardwert As String, ByVal BufferSize As Integer) As String
        Dim bolSektion As Boolean = False
        Dim strWert As String
        If Not System.IO.File.Exists(Pfad) Then Return Standardwert
        For Each strZeile As String In System.IO.File.ReadAllLines(Pfad)
            strZeile = Trim(strZeile)
            If strZeile.StartsWith("[") Then
                bolSektion = (StrComp(strZeile, "[" & Sektion & "]", CompareMethod.Text) = 0)
            ElseIf bolSektion And InStr(strZeile, "=") > 0 Then
                ' The key is the trimmed text before the first "=", compared case-insensitively,
                ' so " key = two words " matches "Key". An empty value returns "", not
                ' Standardwert.
                If StrComp(Trim(Left(strZeile, InStr(strZeile, "=") - 1)), Schluessel, CompareMethod.Text) = 0 Then
                    'max. BufferSize-1 Zeichen, wie GetPrivateProfileString
                    strWert = Trim(Mid(strZeile, InStr(strZeile, "=") + 1))
                    ' With BufferSize 3, "two words" becomes "tw".
                    Return Left(strWert, BufferSize - 1)
                End If
            End If
        Next
        Return Standardwert
    End Function
End Class
