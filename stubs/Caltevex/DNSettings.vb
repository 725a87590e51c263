' Stand-in for the program maker's settings library (caltevex.com.DNSettings), written for this
' project: values kept in an INI file ([section] and key=value lines) or under HKEY_CURRENT_USER.
Imports System.Globalization
Imports System.IO
Imports Microsoft.Win32

Namespace caltevex.com

    Public Class DNSettings

        Public Enum eTipoStorage
            INI
            RegistryHKEY
        End Enum

        Private ReadOnly tipo As eTipoStorage

        ''' <summary>
        ''' The INI file's path, or the registry key's path under HKEY_CURRENT_USER.
        ''' </summary>
        Public Property percorso As String

        Public Sub New(tipo As eTipoStorage)
            Me.tipo = tipo
        End Sub

        ''' <summary>
        ''' The stored value converted to the type of defaultValue, or defaultValue where nothing is stored.
        ''' </summary>
        Public Function getValue(Of T)(key As String, defaultValue As T, section As String) As T
            Dim stored As String = Nothing
            If tipo = eTipoStorage.INI Then
                Dim lines As List(Of String) = ReadIni()
                Dim index As Integer = FindKey(lines, key, section)
                If index >= 0 Then stored = lines(index).Substring(lines(index).IndexOf("="c) + 1)
            Else
                Using reg As RegistryKey = Registry.CurrentUser.OpenSubKey(percorso & "\" & section)
                    If reg IsNot Nothing Then stored = CStr(reg.GetValue(key))
                End Using
            End If
            If stored Is Nothing Then Return defaultValue
            Return CType(Convert.ChangeType(stored, GetType(T), CultureInfo.InvariantCulture), T)
        End Function

        Public Sub setValue(key As String, value As Object, section As String)
            Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
            If tipo = eTipoStorage.INI Then
                Dim lines As List(Of String) = ReadIni()
                Dim index As Integer = FindKey(lines, key, section)
                If index >= 0 Then
                    lines(index) = key & "=" & text
                Else
                    Dim header As Integer = lines.IndexOf("[" & section & "]")
                    If header < 0 Then
                        lines.Add("[" & section & "]")
                        header = lines.Count - 1
                    End If
                    lines.Insert(header + 1, key & "=" & text)
                End If
                File.WriteAllLines(percorso, lines)
            Else
                Using reg As RegistryKey = Registry.CurrentUser.CreateSubKey(percorso & "\" & section)
                    reg.SetValue(key, text)
                End Using
            End If
        End Sub

        Private Function ReadIni() As List(Of String)
            If Not File.Exists(percorso) Then Return New List(Of String)
            Return File.ReadAllLines(percorso).ToList()
        End Function

        ''' <summary>
        ''' The line of key inside [section], or -1.
        ''' </summary>
        Private Shared Function FindKey(lines As List(Of String), key As String, section As String) As Integer
            Dim inSection As Boolean = False
            For i As Integer = 0 To lines.Count - 1
                Dim line As String = lines(i).Trim()
                If line.StartsWith("[") Then
                    inSection = (line = "[" & section & "]")
                ElseIf inSection AndAlso line.StartsWith(key & "=") Then
                    Return i
                End If
            Next
            Return -1
        End Function

    End Class

End Namespace
