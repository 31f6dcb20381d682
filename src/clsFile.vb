''' <summary>
''' The settings file: an INI file of [section] heads and key=value lines, kept beside the
''' program.
''' </summary>
Public Class clsFile

#Region "プロパティ"
    Private file_path As String = ""                                            ' フォルダ(区切り文字で終わる)
    Private file_name As String = ""                                            ' ファイル名

    Public ReadOnly Property FilePath() As String
        Get
            Return file_path
        End Get
    End Property

    Public Property FileName() As String
        Get
            Return file_name
        End Get
        Set(ByVal value As String)
            file_name = value
        End Set
    End Property
#End Region

#Region "パブリックメソッド"
    ''' <summary>
    ''' Sets FilePath to the program's folder. Returns False when that folder cannot be used.
    ''' </summary>
    Public Function SetIniFilePath() As Boolean
        Try
            file_path = AppDomain.CurrentDomain.BaseDirectory
            If Not file_path.EndsWith(IO.Path.DirectorySeparatorChar) Then
                file_path &= IO.Path.DirectorySeparatorChar
            End If
            Return IO.Directory.Exists(file_path)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The key's value, or defaultvalue when the file or the key is missing.
    ''' </summary>
    Public Function GetStr(ByVal section As String, ByVal key As String, ByVal defaultvalue As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim index As Integer = FindKey(lines, section, key)
        If index < 0 Then
            Return defaultvalue
        End If
        Return lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim()
    End Function

    ''' <summary>
    ''' The key's value as a Boolean, or defaultvalue when it is missing or not a Boolean.
    ''' </summary>
    Public Function GetBool(ByVal section As String, ByVal key As String, ByVal defaultvalue As Boolean) As Boolean
        Dim value As Boolean
        If Boolean.TryParse(GetStr(section, key, ""), value) Then
            Return value
        End If
        Return defaultvalue
    End Function

    ''' <summary>
    ''' Writes key=value into the section, creating the file and the section when missing and
    ''' keeping every other line.
    ''' </summary>
    Public Sub SetStr(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim index As Integer = FindKey(lines, section, key)
        If index >= 0 Then
            lines(index) = key & "=" & value
        Else
            Dim head As Integer = FindSection(lines, section)
            If head < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            Else
                ' The new key goes after the section's last line, before the next head.
                Dim last As Integer = head
                While last + 1 < lines.Count AndAlso Not lines(last + 1).Trim().StartsWith("[")
                    last += 1
                End While
                lines.Insert(last + 1, key & "=" & value)
            End If
        End If
        IO.File.WriteAllLines(file_path & file_name, lines)
    End Sub

    Public Sub SetBool(ByVal section As String, ByVal key As String, ByVal value As Boolean)
        Call SetStr(section, key, value.ToString())
    End Sub
#End Region

#Region "プライベートプロシージャ"
    Private Function ReadLines() As List(Of String)
        If IO.File.Exists(file_path & file_name) Then
            Return New List(Of String)(IO.File.ReadAllLines(file_path & file_name))
        End If
        Return New List(Of String)
    End Function

    Private Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The line of key=value within the section, or -1.
    ''' </summary>
    Private Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim head As Integer = FindSection(lines, section)
        If head < 0 Then
            Return -1
        End If
        For i As Integer = head + 1 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") Then
                Exit For
            End If
            Dim separator As Integer = line.IndexOf("="c)
            If separator > 0 AndAlso String.Equals(line.Substring(0, separator).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function
#End Region

End Class
