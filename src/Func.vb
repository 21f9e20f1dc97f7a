' Collects unrelated helper methods. INI values are read and written through the ANSI kernel32
' profile functions. The other helpers play WAV files, append and read text logs, cut a string at
' its first null character, and turn text into initial letters by comparing each character's Asc
' code against boundary characters. get_ini_config depends on countstr to strip what the API
' leaves after the value; the other methods share no state. playsound and writelog catch every
' exception and return False, PinYinGet skips failing statements, and readlog and countstr let
' exceptions reach the caller.
Imports System.Text

Public Class Func

    ''' <summary>
    ''' The A entry points marshal strings in the system ANSI code page, so sizes and counts these
    ''' functions report are in bytes of that code page, not in .NET characters.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer


    ''' <summary>
    ''' Reads one INI value; the empty default means a missing section, key or file comes back the
    ''' same as a key whose value is empty.
    ''' </summary>
    Function get_ini_config(ByVal section As String, ByVal key As String, ByVal filepath As String) As String
        Dim count As Integer
        ' The API fills this buffer in place and its length is passed as nSize, so the 150 sets
        ' the longest value that can be read back.
        Dim sb As String = New String(" "c, 150)
        ' The result is the number of bytes copied, not counting the terminator. Values
        ' longer than 149 bytes are cut off, and a missing key gives 0, which makes the
        ' result "".
        count = GetPrivateProfileString(section, key, "", sb, sb.Length, filepath)
        ' A double-byte character counts twice, so the text is also cut at its terminator, which
        ' drops the trailing padding spaces of the buffer.
        Return countstr(Mid(sb, 1, count))
    End Function
    ''' <summary>
    ''' 更新数据
    ''' </summary>
    Function update_ini_config(ByVal section As String, ByVal key As String, ByVal value As String, ByVal filepath As String) As Boolean
        ' The API returns 0 when the file cannot be written.
        Return WritePrivateProfileString(section, key, value, filepath) <> 0
    End Function



    ''' <summary>
    ''' Starts a WAV file playing without waiting for it to finish. A blank name or a path that does
    ''' not exist plays nothing yet still returns True, so True means only that no exception
    ''' occurred; a Nothing name throws on Trim and returns False.
    ''' </summary>
    Public Function playsound(ByVal WavFileName As String, ByVal isloop As Boolean) As Boolean
        Try

            ' Only the blank check uses the trimmed name; File.Exists and the player receive the
            ' name untrimmed.
            If WavFileName.Trim() <> "" Then
                If System.IO.File.Exists(WavFileName) Then
                    Dim player As New System.Media.SoundPlayer()
                    player.SoundLocation = WavFileName
                    ' Load reads the file synchronously, so a file that cannot be read raises here
                    ' inside the Try and the method returns False.
                    player.Load()
                    If isloop Then
                        ' PlayLooping repeats until Stop is called on this player, and Play
                        ' returns at once while the sound continues, so neither call blocks.
                        player.PlayLooping()
                    Else
                        player.Play()
                    End If
                End If
            End If
            playsound = True
        Catch ex As Exception
            playsound = False
        End Try

    End Function
    '记录日志  
    Public Function writelog(ByVal str As String, ByVal filename As String) As Boolean
        Try
            If Not System.IO.File.Exists(filename) Then
                System.IO.File.Create(filename).Close()
            End If
            ' AppendText opens the file for appending with UTF-8 encoding; each call adds one line
            ' ending in a newline, and Close releases the file so the next call can open it.
            Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(filename)
            sw.WriteLine(str)
            sw.Flush()
            sw.Close()
            writelog = True
        Catch ex As Exception
            ' Any exception, such as a missing folder or a file held open elsewhere, ends here, so
            ' callers see only False.
            writelog = False
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file as one string in the system ANSI code page unless a byte order mark
    ''' says otherwise; with no Try, a missing file throws to the caller.
    ''' </summary>
    Public Function readlog(ByVal filename As String) As String
        Dim sr As New System.IO.StreamReader(filename, System.Text.Encoding.Default)
        Dim txt As String
        txt = sr.ReadToEnd()
        sr.Close()
        Return txt
    End Function
    ''' <summary>
    ''' Returns the characters before the first null character, or the whole string if it has none:
    ''' "ab" &amp; vbNullChar &amp; "cd" gives "ab", and "" gives "". A Nothing input throws on
    ''' ToCharArray.
    ''' </summary>
    Public Function countstr(ByVal str As String) As String
        Dim bstr As String = ""
        Dim bs() As Char
        bs = str.ToCharArray()
        If bs.Length > 0 Then
            For i As Integer = 0 To bs.Length - 1
                If Not bs(i) = vbNullChar Then
                    bstr = bstr & bs(i)
                Else
                    Exit For
                End If
            Next
        End If
        Return bstr
    End Function
    ''' <summary>
    ''' Emits one uppercase letter per recognised character and drops the rest, so the result can be
    ''' shorter than the input. An empty or Nothing input skips the loop and returns Nothing rather
    ''' than "", because r is never assigned.
    ''' </summary>
    Function PinYinGet(ByVal t1 As String) As String

        ' A failing statement is skipped and the loop continues, so errors inside the function do
        ' not reach the caller.
        On Error Resume Next
        Dim i, sc As Integer
        Dim t, j, r As String

        sc = Len(t1)


        For i = 1 To sc
            t = Mid(t1, i, 1)

            j = ""


            ' A positive Asc code takes this branch, and only Latin letters survive it: "b" gives
            ' "B", while "5" or a space gives "" because they fail the comparison against A and Z.
            If Asc(t) > 0 Then
                If UCase(t) <= "Z" And UCase(t) >= "A" Then
                    j = UCase(t)
                Else
                    j = ""
                End If
            Else
                ' This character is matched on its own, before any range is tested, and always
                ' yields A.
                If Asc(t) = Asc("岙") Then
                    j = "A"
                Else
                    ' Each range runs from one boundary character's code up to, but not including,
                    ' the next one's, and the first range that holds the code picks the letter. A
                    ' code outside every range and below the last boundary adds no letter.
                    If Asc(t) >= Asc("啊") And Asc(t) < Asc("芭") Then
                        j = "A"
                    Else
                        If Asc(t) >= Asc("芭") And Asc(t) < Asc("擦") Then
                            j = "B"
                        Else
                            If Asc(t) >= Asc("擦") And Asc(t) < Asc("搭") Then
                                j = "C"
                            Else
                                If Asc(t) >= Asc("搭") And Asc(t) < Asc("蛾") Then
                                    j = "D"
                                Else
                                    If Asc(t) >= Asc("蛾") And Asc(t) < Asc("发") Then
                                        j = "E"
                                    Else
                                        If Asc(t) >= Asc("发") And Asc(t) < Asc("噶") Then
                                            j = "F"
                                        Else
                                            If Asc(t) >= Asc("噶") And Asc(t) < Asc("哈") Then
                                                j = "G"
                                            Else
                                                If Asc(t) >= Asc("哈") And Asc(t) < Asc("击") Then
                                                    j = "H"
                                                Else
                                                    If Asc(t) >= Asc("击") And Asc(t) < Asc("喀") Then
                                                        j = "J"
                                                    Else
                                                        If Asc(t) >= Asc("喀") And Asc(t) < Asc("垃") Then
                                                            j = "K"
                                                        Else
                                                            If Asc(t) >= Asc("垃") And Asc(t) < Asc("妈") Then
                                                                j = "L"
                                                            Else
                                                                If Asc(t) >= Asc("妈") And Asc(t) < Asc("拿") Then
                                                                    j = "M"
                                                                Else
                                                                    If Asc(t) >= Asc("拿") And Asc(t) < Asc("哦") Then
                                                                        j = "N"
                                                                    Else
                                                                        If Asc(t) >= Asc("哦") And Asc(t) < Asc("啪") Then
                                                                            j = "O"
                                                                        Else
                                                                            If Asc(t) >= Asc("啪") And Asc(t) < Asc("期") Then
                                                                                j = "P"
                                                                            Else
                                                                                If Asc(t) >= Asc("期") And Asc(t) < Asc("然") Then
                                                                                    j = "Q"
                                                                                Else
                                                                                    If Asc(t) >= Asc("然") And Asc(t) < Asc("撒") Then
                                                                                        j = "R"
                                                                                    Else
                                                                                        If Asc(t) >= Asc("撒") And Asc(t) < Asc("塌") Then
                                                                                            j = "S"
                                                                                        Else
                                                                                            If Asc(t) >= Asc("塌") And Asc(t) < Asc("挖") Then
                                                                                                j = "T"
                                                                                            Else
                                                                                                ' No branch produces I, U or V, so those letters
                                                                                                ' never come from this path.
                                                                                                If Asc(t) >= Asc("挖") And Asc(t) < Asc("昔") Then
                                                                                                    j = "W"
                                                                                                Else
                                                                                                    If Asc(t) >= Asc("昔") And Asc(t) < Asc("压") Then
                                                                                                        j = "X"
                                                                                                    Else
                                                                                                        If Asc(t) >= Asc("压") And Asc(t) < Asc("匝") Then
                                                                                                            j = "Y"
                                                                                                        Else
                                                                                                            ' The last range has no upper limit, so every code
                                                                                                            ' at or above this boundary yields Z.
                                                                                                            If Asc(t) >= Asc("匝") Then
                                                                                                                j = "Z"
                                                                                                            End If
                                                                                                        End If
                                                                                                    End If
                                                                                                End If
                                                                                            End If
                                                                                        End If
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Concatenating onto r while it is still Nothing treats it as empty, so the first
            ' letter starts the result.
            r = r & j
        Next
        Return r
    End Function
End Class
