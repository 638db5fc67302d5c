Imports System.IO
Imports System.Net

Namespace AutoUpdate

    ''' <summary>
    ''' Checks the update text at a url and fetches a newer program file.
    ''' The text is plain, two lines (blank lines and surrounding spaces ignored):
    '''   1.2.0.0
    '''   https://host/path/Cyvinix.exe
    ''' the first the newest version (System.Version form), the second the url of the program file
    ''' (a relative url is taken against the text's own url). When that version is newer than the
    ''' running program's, the file is saved into the program's folder under the url's last segment
    ''' (replacing a file of that name) and AutoUpdate returns True; otherwise, and on any failure,
    ''' False. Nothing is started or restarted.
    ''' </summary>
    Public Class AutoUpdate

        ''' <summary>CommandLine, the program's command line, is not used.</summary>
        Public Function AutoUpdate(CommandLine As String, url As String) As Boolean
            Dim temp As String = Nothing
            Try
                Dim text As String
                Using wc As New WebClient()
                    text = wc.DownloadString(url)
                End Using
                Dim lines = text.Split(New Char() {ControlChars.Cr, ControlChars.Lf}).
                    Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToList()
                If lines.Count < 2 Then Return False

                Dim latest As Version = Nothing
                If Not Version.TryParse(lines(0), latest) Then Return False
                Dim asm = Reflection.Assembly.GetEntryAssembly()
                If asm Is Nothing Then asm = Reflection.Assembly.GetExecutingAssembly()
                If latest <= asm.GetName().Version Then Return False

                Dim fileUri As New Uri(New Uri(url), lines(1))
                Dim name As String = Uri.UnescapeDataString(fileUri.Segments(fileUri.Segments.Length - 1))
                If name = "" OrElse name.EndsWith("/") OrElse name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then
                    Return False
                End If
                Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
                Dim target As String = Path.Combine(folder, name)
                temp = target & ".download"
                Using wc As New WebClient()
                    wc.DownloadFile(fileUri, temp)
                End Using
                If File.Exists(target) Then File.Delete(target)
                File.Move(temp, target)
                temp = Nothing
                Return True
            Catch ex As Exception
                Return False
            Finally
                If temp IsNot Nothing Then
                    Try
                        If File.Exists(temp) Then File.Delete(temp)
                    Catch ex As Exception
                    End Try
                End If
            End Try
        End Function

    End Class

End Namespace
