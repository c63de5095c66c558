''' <summary>
''' The options are kept as "key=value" lines in one plain text file in the user's data folder.
''' </summary>
Public Class Settings

    Enum settingKey
        ShowWarning
        FontName
        FontSize
        UseLastFolder
        DefaultFolder
        MessageLength
        RestrictedWordsHeader
        LFChar
        QuoteChar
        SectionHeader
        HelpLocation
        FtpLocation
    End Enum

    Private Shared Function OptionFile() As String
        Return IO.Path.Combine(GetUserDataPath(), "options.txt")
    End Function

    ''' <summary>
    ''' Reads every stored option. A missing file gives none.
    ''' </summary>
    Private Shared Function ReadOptions() As Dictionary(Of String, String)
        Dim options As New Dictionary(Of String, String)
        Dim fileName As String = OptionFile()
        If IO.File.Exists(fileName) Then
            For Each optionLine As String In IO.File.ReadAllLines(fileName, Text.Encoding.UTF8)
                Dim separator As Integer = optionLine.IndexOf("="c)
                If separator > 0 Then options(optionLine.Substring(0, separator)) = optionLine.Substring(separator + 1)
            Next
        End If
        Return options
    End Function

    ''' <summary>
    ''' Returns String.Empty for an option that was never set.
    ''' </summary>
    Public Shared Function GetSetting(ByVal key As settingKey) As String
        Dim value As String = String.Empty
        ReadOptions().TryGetValue(key.ToString, value)
        Return If(value, String.Empty)
    End Function

    Public Shared Sub SetSetting(ByVal key As settingKey, ByVal value As String)
        Dim options As Dictionary(Of String, String) = ReadOptions()
        options(key.ToString) = value
        Dim optionLines As New List(Of String)
        For Each item As KeyValuePair(Of String, String) In options
            optionLines.Add(item.Key & "=" & item.Value)
        Next
        IO.File.WriteAllLines(OptionFile(), optionLines, Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' Deletes the option file. True when there was one to delete.
    ''' </summary>
    Public Shared Function DelSetting() As Boolean
        Dim fileName As String = OptionFile()
        If Not IO.File.Exists(fileName) Then Return False
        IO.File.Delete(fileName)
        Return True
    End Function

    ''' <summary>
    ''' The program's folder in the user's application data, created when missing, without a
    ''' trailing separator.
    ''' </summary>
    Public Shared Function GetUserDataPath() As String
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), My.Application.Info.ProductName)
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

End Class
