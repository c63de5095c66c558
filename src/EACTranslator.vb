' Reads a message file of `n = "text"` entries, where long entries may be wrapped over several
' quoted lines joined by a trailing "+". It records the original messages, the section each one
' falls under, and a line-by-line skeleton of the file, then writes a translated file by replaying
' that skeleton with translation messages substituted and rewrapped. SaveFile relies on
' ReadOriginalFile having filled EACLines and on ReadTranslationFile having filled
' translationMessages. The escapes held by LFChar and QuoteChar become real line feeds and quotes
' on reading and are restored on writing. Option Compare Text makes = and <> string tests, and
' InStr calls without a compare argument, ignore case.
Option Compare Text
Imports System.Text
Imports System.IO


Public Class EACTranslator
  ''' <summary>
  ''' Keys are "ID" plus the numeric message id, and values are the text with escapes already turned
  ''' into real characters.
  ''' </summary>
  Public originalMessages As New Collections.Specialized.NameValueCollection
  Public translationMessages As New Collections.Specialized.NameValueCollection
  ''' <summary>
  ''' Maps the same "ID&lt;n&gt;" keys to the section title that was current when the message was
  ''' read.
  ''' </summary>
  Public sectionMessages As New Collections.Specialized.NameValueCollection
  ''' <summary>
  ''' File skeleton keyed by line number as text; each value is either the raw non-message line or
  ''' the "ID&lt;n&gt;" key that SaveFile replaces with the translation, and SaveFile walks it by
  ''' index in insertion order.
  ''' </summary>
  Public EACLines As New Collections.Specialized.NameValueCollection
  Public modifiedMessages As New Collections.Specialized.NameValueCollection
  Public restrictedWords As New List(Of String)
  ''' <summary>
  ''' Wrap width for SaveFile; the setter only accepts values from 21 to 199 and silently ignores
  ''' anything else.
  ''' </summary>
  Private msgMaxLength As Integer = 60
  Private restrictedWordLabel As String = "#    "
  ''' <summary>
  ''' The two-character sequences backslash-n and backslash-quote, as they appear inside quoted text
  ''' in the file.
  ''' </summary>
  Private sLF As String = "\n"
  Private sQuote As String = "\" & """"
  Private oFileVer As String = ""
  Private tFileVer As String = ""
  Private sharpNumber As String = "52"
  ''' <summary>
  ''' A run of sharpNumber '#' characters; a line containing it opens or closes a section header
  ''' block.
  ''' </summary>
  Private sectionHeader As String
  Private Const vbQuote As Char = Chr(34)

  Public Property MessageLength() As Integer
    Get
      Return msgMaxLength
    End Get
    Set(ByVal value As Integer)
      If value > 20 And value < 200 Then
        msgMaxLength = value
      End If
    End Set
  End Property

  Public Property RestrictedHeader() As String
    Get
      Return restrictedWordLabel
    End Get
    Set(ByVal value As String)
      If value <> String.Empty Then
        restrictedWordLabel = value
      End If
    End Set
  End Property

  Public Property LFChar() As String
    Get
      Return sLF
    End Get
    Set(ByVal value As String)
      If value <> String.Empty Then
        sLF = value
      End If
    End Set
  End Property

  Public Property QuoteChar() As String
    Get
      Return sQuote
    End Get
    Set(ByVal value As String)
      If value <> String.Empty Then
        sQuote = value
      End If
    End Set
  End Property

  Public Property SectionSharp() As String
    Get
      Return sharpNumber
    End Get
    Set(ByVal value As String)
      If value <> String.Empty Then
        sharpNumber = value
      End If
      ' Rebuilt even when an empty value is ignored, and CInt throws if the stored text is not
      ' numeric.
      sectionHeader = StrDup(CInt(sharpNumber), "#")
    End Set
  End Property

  Public ReadOnly Property OriginalVersion() As String
    Get
      Return oFileVer
    End Get
  End Property

  Public ReadOnly Property TranslationVersion() As String
    Get
      Return tFileVer
    End Get
  End Property

  Public Function ReadOriginalFile(ByVal fileName As String) As Boolean
    Dim lineId As Integer
    Dim messageId As Integer
    Dim currentMsg As String
    Dim newLineSt As String
    Dim currentLine As String
    Dim maxLines As Integer
    Dim currentSection As String = String.Empty
    Dim status As Integer = 0
    originalMessages.Clear()
    sectionMessages.Clear()
    EACLines.Clear()
    restrictedWords.Clear()
    ' Built here as well, because sectionHeader stays Nothing unless SectionSharp was set first.
    sectionHeader = StrDup(CInt(sharpNumber), "#")
    Dim msgFile As Collections.Specialized.NameValueCollection = New Collections.Specialized.NameValueCollection

    ' The encoding comes from the byte order mark check, and detectEncoding lets the reader look
    ' at the mark as well.
    Using srcfile As StreamReader = New StreamReader(fileName, GetFileEncoding(fileName), True)
      Try
        lineId = 0
        Do
          currentLine = srcfile.ReadLine
          msgFile.Add(CStr(lineId), currentLine)
          lineId += 1
        Loop Until currentLine Is Nothing
        ' maxLines counts only real lines. The Nothing entry at index maxLines and the empty entry
        ' after it keep the lineId + 1 lookahead in range on the last line.
        maxLines = lineId - 1
        msgFile.Add(CStr(lineId + 1), String.Empty)
      Catch exc As Exception
        Return False
      Finally
        srcfile.Close()
      End Try
    End Using

    lineId = 0
    Try
      Do
        currentMsg = msgFile(lineId)
        ' A message line does not start with '#', is not blank and contains a double quote; every
        ' other line is kept verbatim in the skeleton.
        If Left(currentMsg, 1) <> "#" And Len(Trim(currentMsg)) > 0 And InStr(currentMsg, """") > 0 Then
          status = 0
          messageId = ExtractID(currentMsg)
          newLineSt = ExtractContent(currentMsg)
          ' ++++ check for multilines split
          Do While Right(RTrim(msgFile(lineId)), 1) = "+" And ExtractID(msgFile(lineId + 1)) < 0 And Trim(msgFile(lineId + 1)) <> String.Empty
            lineId += 1
            currentLine = msgFile(lineId)
            newLineSt &= ExtractContent(currentLine)
          Loop
          Dim sID As String = "ID" & messageId.ToString
          ' Line feeds are unescaped first and quotes second, so both sequences become single
          ' characters in the stored text.
          newLineSt = Replace(newLineSt, sLF, vbLf)
          newLineSt = Replace(newLineSt, sQuote, vbQuote)
          originalMessages.Add(sID, newLineSt)
          sectionMessages.Add(sID, currentSection)
          ' Continuation lines are not stored, because SaveFile rewraps every message. Each line is
          ' keyed by its own line number, so no two lines share a key.
          EACLines.Add(CStr(lineId), sID)
        Else
          EACLines.Add(CStr(lineId), currentMsg)
          ' Header tracking: a header line at status 0 sets status 1, the next non-message line
          ' gives the section name and sets 2, and the closing header line resets to 0, so header,
          ' "# Files", header yields the section "Files".
          If status = 1 Then
            currentSection = Trim(Replace(currentMsg, "#", String.Empty))
            status = 2
          End If
          If InStr(Trim(currentMsg), sectionHeader) > 0 Then
            If status = 0 Then
              status = 1
            Else
              status = 0
            End If
          End If
          ' The label is removed wherever it occurs in the line, and what remains is kept as a
          ' restricted word.
          If Left(currentMsg, Len(restrictedWordLabel)) = restrictedWordLabel Then
            restrictedWords.Add(Replace(currentMsg, restrictedWordLabel, ""))
          End If
        End If
        lineId += 1
      Loop Until lineId >= maxLines
      ' The version is the last three characters of message ID40, or Nothing when that id is
      ' absent.
      oFileVer = originalMessages.Item("ID40")
      If oFileVer IsNot Nothing Then
        oFileVer = Right(oFileVer, 3)
      End If
      Return True
    Catch exc As Exception
      Return False
    Finally
      msgFile.Clear()
      msgFile = Nothing
    End Try
  End Function

  Public Function ReadTranslationFile(ByVal fileName As String) As Boolean
    If ReadFile(fileName, translationMessages) Then
      tFileVer = translationMessages.Item("ID40")
      If tFileVer IsNot Nothing Then
        tFileVer = Right(tFileVer, 3)
      End If
      Return True
    End If
    Return False
  End Function

  ''' <summary>
  ''' Uses the same parsing as ReadOriginalFile but fills only the given collection, with no
  ''' skeleton, sections or restricted words. A repeated id adds a second value under the same key,
  ''' which NameValueCollection returns joined by a comma.
  ''' </summary>
  Public Function ReadFile(ByVal fileName As String, ByVal stringCollection As Collections.Specialized.NameValueCollection) As Boolean
    Dim lineId As Integer
    Dim messageId As Integer
    Dim currentMsg As String
    Dim newLineSt As String
    Dim currentLine As String
    Dim maxLines As Integer
    stringCollection.Clear()
    Dim msgFile As Collections.Specialized.NameValueCollection = New Collections.Specialized.NameValueCollection

    Using srcfile As System.IO.StreamReader = New System.IO.StreamReader(fileName, GetFileEncoding(fileName), True)
      Try
        lineId = 0
        Do
          currentLine = srcfile.ReadLine
          msgFile.Add(CStr(lineId), currentLine)
          lineId += 1
        Loop Until currentLine Is Nothing
        maxLines = lineId - 1
        msgFile.Add(CStr(lineId + 1), String.Empty)
      Catch exc As Exception
        Return False
      Finally
        srcfile.Close()
      End Try
    End Using

    lineId = 0
    Try
      Do
        currentMsg = msgFile(lineId)
        If Left(currentMsg, 1) <> "#" And Len(Trim(currentMsg)) > 0 And InStr(currentMsg, """") > 0 Then
          messageId = ExtractID(currentMsg)
          newLineSt = ExtractContent(currentMsg)
          ' ++++ check for multilines split ++++++++++
          Do While Right(RTrim(msgFile(lineId)), 1) = "+" And ExtractID(msgFile(lineId + 1)) < 0 And Trim(msgFile(lineId + 1)) <> String.Empty
            lineId += 1
            currentLine = msgFile(lineId)
            newLineSt &= ExtractContent(currentLine)
          Loop
          Dim sID As String = "ID" & messageId.ToString
          newLineSt = Replace(newLineSt, sLF, vbLf)
          newLineSt = Replace(newLineSt, sQuote, vbQuote)
          stringCollection.Add(sID, newLineSt)
        End If
        lineId += 1
      Loop Until lineId >= maxLines
      Return True
    Catch exc As Exception
      Return False
    Finally
      msgFile.Clear()
      msgFile = Nothing
    End Try
  End Function

  Public Sub SaveFile(ByVal fileName As String)
    Dim newLine As String
    Dim newLineSt As String
    Dim wholeMessage As String
    Dim cutPos As Integer
    ' Output is always UTF-16 little-endian, whatever encoding the source file used.
    Using resultFile As IO.StreamWriter = New IO.StreamWriter(fileName, False, System.Text.Encoding.Unicode)
      For id As Integer = 0 To EACLines.Count - 1
        If Left(EACLines(id), 2) <> "ID" Then
          resultFile.WriteLine(EACLines(id))
        Else
          newLineSt = Replace(EACLines(id), "ID", "")
          ' Right-aligns the id in six columns, so "ID12" becomes "    12".
          newLineSt = Space(6 - Len(newLineSt)) & newLineSt
          newLine = translationMessages.Item(EACLines(id))
          newLine = Replace(newLine, vbLf, sLF)
          newLine = Replace(newLine, vbQuote, sQuote)
          wholeMessage = newLine
          If Len(newLine) <= msgMaxLength Then
            resultFile.WriteLine(newLineSt & " = " & """" & newLine & """")
          Else
            ' Each chunk ends at column msgMaxLength if that character is a space, otherwise at
            ' the last space within the first msgMaxLength characters, or is cut hard when there
            ' is none. With width 60 and the last such space at 55, the first chunk is 55
            ' characters and keeps its trailing space.
            Do
              If Mid(newLine, msgMaxLength, 1) = " " Then
                cutPos = msgMaxLength
              Else
                cutPos = InStrRev(Left(newLine, msgMaxLength), " ")
              End If
              If cutPos = 0 Then
                cutPos = msgMaxLength
              End If
              ' Only the first chunk still equals the whole message, so it alone carries the id
              ' prefix; later chunks are indented nine spaces.
              If newLine = wholeMessage Then
                resultFile.WriteLine(newLineSt & " = " & """" & Left(newLine, cutPos) & """" & "+")
              Else
                resultFile.WriteLine(Space(9) & """" & Left(newLine, cutPos) & """" & "+")
              End If
              newLine = Right(newLine, Len(newLine) - cutPos)
            Loop While Len(newLine) > msgMaxLength
            ' The remainder is empty when the message ended exactly at a cut, and in that case the
            ' last written chunk keeps its "+".
            If newLine <> "" Then
              resultFile.WriteLine(Space(9) & """" & newLine & """")
            End If
          End If
        End If
      Next
      resultFile.Close()
    End Using
  End Sub

  Public Sub CheckModifications(ByVal oldFile As String, ByVal newFile As String)
    Dim newMessages As New Collections.Specialized.NameValueCollection
    Dim oldMessages As New Collections.Specialized.NameValueCollection
    modifiedMessages.Clear()
    ' Both reads always run because And does not short-circuit. Keys found only in the old file
    ' are not reported, while new keys are reported because their old value is Nothing.
    If ReadFile(oldFile, oldMessages) And ReadFile(newFile, newMessages) Then
      Dim oKey As String
      For Each oKey In newMessages.AllKeys
        If newMessages(oKey) <> oldMessages(oKey) Then
          modifiedMessages.Add(oKey, newMessages(oKey))
        End If
      Next
    End If
  End Sub

  ''' <summary>
  ''' Returns the text between the first and last double quote of the trimmed line, so escaped
  ''' quotes inside are kept, e.g. `12 = "a \"b\""+` gives `a \"b\"`.
  ''' </summary>
  Private Function ExtractContent(ByVal msgLine As String) As String
    Dim stPos As Integer
    Dim endPos As Integer
    msgLine = Trim(msgLine)
    If msgLine = String.Empty Then
      Return String.Empty
    End If
    stPos = InStr(msgLine, """")
    endPos = InStrRev(msgLine, """")
    Return Mid(msgLine, stPos + 1, endPos - stPos - 1)
  End Function

  ''' <summary>
  ''' The separator search is case-sensitive and only counts when no quote comes before it, so
  ''' quoted text containing " = " is not taken as an id. Lines without it return -1.
  ''' </summary>
  Private Function ExtractID(ByVal msgLine As String) As Integer
    Dim separatorPos As Integer = InStr(msgLine, " = ", CompareMethod.Binary)
    If separatorPos > 0 And InStr(Left(msgLine, separatorPos), """") = 0 Then
      Return CInt(Trim(Left(msgLine, separatorPos - 1)))
    End If
    Return -1
  End Function

  Public Function GetRandomId(ByVal wordLength As Integer) As String
    Dim result As String
    Static rand As New Random
    ' Hex rounds the product to a whole number, and short results are left-padded with zeros, so
    ' wordLength 4 with "1A" gives "001A".
    result = Hex(rand.NextDouble() * (16 ^ wordLength))
    Return StrDup(wordLength - Len(result), "0") & result
  End Function

  ''' <summary>
  ''' Checks the first bytes for a standard byte order mark and falls back to Encoding.Default when
  ''' none matches. Files shorter than five bytes leave the unread buffer bytes at zero.
  ''' </summary>
  Public Function GetFileEncoding(ByVal srcFile As String) As Encoding
    Dim encResult As Encoding = Encoding.Default
    Dim buffer(4) As Byte
    Dim file As FileStream = New FileStream(srcFile, FileMode.Open, FileAccess.Read)
    file.Read(buffer, 0, 5)
    file.Close()
    If buffer(0) = &HEF AndAlso buffer(1) = &HBB AndAlso buffer(2) = &HBF Then
      encResult = Encoding.UTF8
    ElseIf buffer(0) = &HFE AndAlso buffer(1) = &HFF Then
      encResult = Encoding.BigEndianUnicode
    ElseIf buffer(0) = &HFF AndAlso buffer(1) = &HFE Then
      encResult = Encoding.Unicode
    ElseIf buffer(0) = 0 AndAlso buffer(1) = 0 AndAlso buffer(2) = &HFE AndAlso buffer(3) = &HFF Then
      encResult = New UTF32Encoding(True, True)
    ElseIf buffer(0) = &H2B AndAlso buffer(1) = &H2F AndAlso buffer(2) = &H76 Then
      encResult = Encoding.UTF7
    End If
    Return encResult
  End Function

End Class
