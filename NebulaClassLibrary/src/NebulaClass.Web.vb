' Downloads, parses, validates and converts web addresses, pages and images for the NebulaClass
' partial class. The download methods fetch raw bytes with WebClient. Text results are decoded as
' ASCII, and image results are built into GDI+ bitmaps that the resize methods can scale. When
' bPopMessage is true, a failure is shown in a message box (or written to psMessage when
' _IsWinForm is false) and an empty result comes back; otherwise the exception is rethrown. Many
' URL checks run the string helpers such as 取最後資料 and 查句子含字, and several feed their results into
' 取淨網域.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Net
Imports System.Web
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Partial Public Class NebulaClass

#Region " Registration and Version Control "
    Private Sub Reset_uPAD()
    End Sub

    ''' <summary>
    ''' Splits a version string such as "3.1.7" on dots into database, major and minor parts. A part
    ''' that is not numeric leaves its field unchanged, so "3.1.x" sets only the database and major
    ''' versions.
    ''' </summary>
    Public Sub 解版本(ByVal sVersion As String)
        'Format: DatabaseVersion.MajorVersion.MinorVersion 
        If sVersion.Trim <> "" Then
            Dim s1, s2, s3 As String

            s1 = Me.取指定資料(sVersion, 0, "."c).Trim
            s2 = Me.取指定資料(sVersion, 1, "."c).Trim
            s3 = Me.取指定資料(sVersion, 2, "."c).Trim

            If IsNumeric(s1) Then piDatabaseVersion = s1
            If IsNumeric(s2) Then piMajorVersion = s2
            If IsNumeric(s3) Then piMinorVersion = s3

        End If
    End Sub
#End Region

#Region "Download"
    '---------Download'------------
    Public Function 下載資料(ByVal idirWebFolder As String, ByVal ifileFileName As String, ByVal bPopMessage As Boolean) As String
        ' A new WebClient is created on each call, so no connection state is shared between
        ' downloads.
        Dim wpg As New WebClient()
        Dim pgHTML As String

        Try
            Dim data As Byte()
            data = wpg.DownloadData(idirWebFolder & ifileFileName)
            ' ASCII decoding keeps only 7-bit characters; any byte above 127 decodes to "?".
            pgHTML = System.Text.Encoding.ASCII.GetString(data)
        Catch err As Exception
            ' With bPopMessage true the caller gets "" after the message box; with it false the
            ' caller must handle the exception.
            If bPopMessage Then
                MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download Data")
            Else
                Throw err
            End If
            pgHTML = ""
        End Try

        Return pgHTML

    End Function

    ''' <summary>
    ''' Same as the folder-and-file overload, but takes one complete URL instead of joining a folder
    ''' and a file name.
    ''' </summary>
    Public Function 下載資料(ByVal iurlWebFileName As String, ByVal bPopMessage As Boolean) As String
        Dim wpg As New WebClient()
        Dim pgHTML As String

        Try
            Dim data As Byte()
            data = wpg.DownloadData(iurlWebFileName)
            pgHTML = System.Text.Encoding.ASCII.GetString(data)
        Catch err As Exception
            If bPopMessage Then
                MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download Data")
            Else
                Throw err
            End If
            pgHTML = ""
        End Try

        Return pgHTML

    End Function

    Public Function 下載文字(ByVal idirWebFolder As String, ByVal ifileFileName As String, ByVal bPopMessage As Boolean) As String
        Dim wpg As New WebClient()
        Dim pgHTML As String

        Try
            Dim data As Byte()
            ' The folder and file name are joined with no separator, so idirWebFolder must already
            ' end with "/".
            data = wpg.DownloadData(idirWebFolder & ifileFileName)

            pgHTML = System.Text.Encoding.ASCII.GetString(data)
            ' Only tags are removed; entities such as "&amp;" stay as they are.
            pgHTML = Regex.Replace(pgHTML, "<[^>]*>", "")  'Get rid of HTML tags to get only text
        Catch err As Exception
            If bPopMessage Then
                MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download Text")
            Else
                Throw err
            End If
            pgHTML = ""
        End Try

        Return pgHTML

    End Function

    Public Function 下載圖像(ByVal iurlImage As String, ByVal bPopMessage As Boolean) As Image
        ' Clears psMessage on entry, so a message left there after the call belongs to this
        ' download only.
        psMessage = ""
        Try
            Dim wpg As New WebClient()
            Dim data As Byte()
            Dim pgHTML As Image

            data = wpg.DownloadData(iurlImage)

            ' The stream is left open because a Bitmap built from a stream needs that stream for
            ' the bitmap's whole lifetime.
            Dim ms As New System.IO.MemoryStream(data)

            pgHTML = New Bitmap(ms)

            Return pgHTML

        Catch err As Exception
            If bPopMessage Then
                ' Outside a Windows Forms host no dialog is shown; the caller reads the error from
                ' psMessage and gets Nothing.
                If _IsWinForm Then
                    MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download Image")
                Else
                    psMessage = err.Message
                End If
            Else
                Throw err
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Same steps as 下載圖像, but typed as Bitmap so callers can pass the result straight to 改圖像_尺寸.
    ''' </summary>
    Public Function 下載位圖(ByVal iurlImage As String, ByVal bPopMessage As Boolean) As System.Drawing.Bitmap
        psMessage = ""
        Try
            Dim wpg As New WebClient()
            Dim data As Byte()
            Dim pgHTML As Bitmap

            data = wpg.DownloadData(iurlImage)

            Dim ms As New System.IO.MemoryStream(data)

            pgHTML = New Bitmap(ms)

            Return pgHTML

        Catch err As Exception
            If bPopMessage Then
                If _IsWinForm Then
                    MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download Image")
                Else
                    psMessage = err.Message
                End If
            Else
                Throw err
            End If

            Return Nothing

        End Try

    End Function

#End Region

#Region " Download & Resize Image "

    Public Function 下載圖像_改尺寸(ByVal iurlImage As String, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal bPopMessage As Boolean) As Image
        psMessage = ""
        Try

            Dim gImage As Image
            gImage = 下載圖像(iurlImage, bPopMessage)

            ' Size rules: both sizes positive gives an exact size, both zero keeps the original,
            ' and one zero takes its value from the aspect ratio. For example, width 100 on a
            ' 400x300 image gives height 100/400*300 = 75.
            If iWidth > 0 And iHeight > 0 Then
                Return gImage.GetThumbnailImage(iWidth, iHeight, Nothing, Nothing)
            ElseIf iWidth = 0 And iHeight = 0 Then
                Return gImage
            ElseIf iWidth > 0 Then
                Return gImage.GetThumbnailImage(iWidth, iWidth / gImage.Width * gImage.Height, Nothing, Nothing)
            Else
                ' The division is floating point and the result is rounded to an Integer when
                ' passed; height 50 on a 300x200 image gives width 50/200*300 = 75.
                Return gImage.GetThumbnailImage(iHeight / gImage.Height * gImage.Width, iHeight, Nothing, Nothing)
            End If

        Catch err As Exception
            If bPopMessage Then
                If _IsWinForm Then
                    MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download & resize Image")
                Else
                    psMessage = err.Message
                End If
            Else
                Throw err
            End If

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Applies the same size rules as 下載圖像_改尺寸 to an image the caller already has, using
    ''' GetThumbnailImage.
    ''' </summary>
    Public Function 改圖像_尺寸xx(ByVal gImage As System.Drawing.Image, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal bPopMessage As Boolean) As System.Drawing.Image
        psMessage = ""
        Try
            If iWidth > 0 And iHeight > 0 Then
                Return gImage.GetThumbnailImage(iWidth, iHeight, Nothing, Nothing)
            ElseIf iWidth = 0 And iHeight = 0 Then
                Return gImage
            ElseIf iWidth > 0 Then
                Return gImage.GetThumbnailImage(iWidth, iWidth / gImage.Width * gImage.Height, Nothing, Nothing)
            Else
                Return gImage.GetThumbnailImage(iHeight / gImage.Height * gImage.Width, iHeight, Nothing, Nothing)
            End If

        Catch err As Exception
            If bPopMessage Then
                If _IsWinForm Then
                    MsgBox(err.Message, MsgBoxStyle.OkOnly, "Download & resize Image")
                Else
                    psMessage = err.Message
                End If
            Else
                Throw err
            End If

            Return Nothing

        End Try

    End Function

    Public Function 改圖像_尺寸(ByVal gSourceImage As System.Drawing.Bitmap, ByVal iWidth As Integer, ByVal iHeight As Integer, ByVal bPopMessage As Boolean) As System.Drawing.Bitmap
        psMessage = ""
        ' Both zero returns the same source object, not a copy, so disposing the result also
        ' disposes the caller's bitmap.
        If iWidth = 0 And iHeight = 0 Then
            Return gSourceImage
        Else
            If iWidth > 0 And iHeight > 0 Then
            Else
                If iWidth > 0 Then
                    ' Only one size is given, so the other is scaled to keep the proportions:
                    ' width 200 on an 800x600 source gives height 150.
                    iHeight = iWidth / gSourceImage.Width * gSourceImage.Height
                Else
                    iWidth = iHeight / gSourceImage.Height * gSourceImage.Width
                End If
            End If

            Dim newImage As New Bitmap(iWidth, iHeight)
            Dim g As Graphics = Graphics.FromImage(newImage)
            ' Drawing one pixel past each edge makes the scaled source fill through the last row
            ' and column of the new bitmap.
            g.DrawImage(gSourceImage, 0, 0, newImage.Width + 1, newImage.Height + 1)
            g.Dispose()

            Return newImage
        End If

    End Function

#End Region

#Region " URL processing "

#Region " Monitor Web Page "

    Public Function 取網域_從網址(ByVal iurlURL As String) As String
        If iurlURL.Trim <> "" Then
            aData = iurlURL.Trim.Split("/")

            If UBound(aData) >= 2 Then
                ' Known translation and image-search hosts are checked first so that their many
                ' sub-hosts fold into one fixed name.
                If 查句子含字(iurlURL, New String() {"translate_c", "translate.google"}) Then
                    Return "translate.google.com"
                Else
                    If 查句子含字(iurlURL, New String() {"images.google"}) Then
                        Return "images.google.com"
                    Else
                        If 查句子含字(iurlURL, New String() {"www.google"}) Then
                            Return "google.com"
                        Else
                            Return aData(2).Replace("www.", "").Trim
                        End If
                    End If
                End If
            Else
                Return ""
            End If
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Maps a server IP string to a fixed hosting label; any address not listed is returned
    ''' unchanged.
    ''' </summary>
    Public Function 取網頁寄存公司(ByVal sIP As String) As String
        ' An address that starts with "::", such as the IPv6 loopback "::1", is treated as the
        ' IPv4 loopback.
        If sIP.StartsWith("::") Then sIP = "127.0.0.1"
        Select Case sIP
            Case "127.0.0.1" : Return "LocalHost"
            Case "204.93.165.4" : Return "MochaHost (Plesk)"
            Case "204.93.161.17" : Return "MochaHost (WSP)"
            Case "74.86.137.203" : Return "2GB Hosting"
            Case "67.228.0.61" : Return "2GB Hosting (New)"
            Case "202.75.56.169" : Return "Hive Hosting"
            Case "184.168.192.4" : Return "Go Daddy"
            Case Else : Return sIP
        End Select
    End Function

    Public Function 取主網域_從網域(ByVal iurlURL As String) As String
        If iurlURL.Trim <> "" Then
            If 查句子含字(iurlURL, New String() {"mail"}) Then
                ' Keeps the text from the first "mail" onward, so "smtp.mail.example.com" gives
                ' "mail.example.com".
                Return iurlURL.Substring(iurlURL.IndexOf("mail"), iurlURL.Length - iurlURL.IndexOf("mail"))
            Else
                Return iurlURL
            End If
        Else
            Return ""
        End If
    End Function

#End Region

    Public Function 取文件夾_從網址(ByVal iurlURL As String) As String
        ' In Visual Basic a string compared with = Nothing is also true for "", so an empty string
        ' returns "" as well.
        If iurlURL = Nothing Then
            Return ""
        Else
            Return iurlURL.Trim.Substring(0, iurlURL.Trim.LastIndexOf("/"c) + 1)
        End If
    End Function

    Public Function 取文件名_從網址(ByVal iurlURL As String) As String
        If iurlURL = Nothing Then
            Return ""
        Else
            Return Me.取最後資料(iurlURL, New Char() {"/"c})
        End If
    End Function

    Public Function 取網址副網址_含斜線不含網頁xx(ByVal iurlURL As String) As String
        If iurlURL = Nothing Then
            Return ""
        Else
            If 查句子含字(Me.取最後資料(iurlURL, New Char() {"/"c}), New String() {".htm", ".asp", ".js", ".cgi", ".php", ".cfm", ".do", "?"}) Then
                Return iurlURL.Trim.Substring(0, iurlURL.Trim.LastIndexOf("/"c) + 1)
            Else
                If iurlURL.Trim.LastIndexOf("/"c) = iurlURL.Trim.Length - 1 Then
                    Return iurlURL
                Else
                    Return iurlURL & "/"
                End If
            End If
        End If
    End Function

    Public Function 取淨網址副網址(ByVal iurlURL As String) As String
        If iurlURL = Nothing Then
            Return ""
        Else
            ' The trailing slash goes first, so that the last segment checked next is a real name
            ' and not an empty piece.
            iurlURL = Me.除最後資料(iurlURL.Trim, "/"c)
            If 查句子含字(Me.取最後資料(iurlURL, New Char() {"/"c}), New String() {".htm", ".asp", ".js", ".cgi", ".php", ".cfm", ".do", "?"}) Then
                iurlURL = iurlURL.Trim.Substring(0, iurlURL.LastIndexOf("/"c))
            End If
            Return Regex.Replace(iurlURL, "http://|https://|ftp://|ftps://|www.", "", RegexOptions.IgnoreCase)
        End If
    End Function

    ''' <summary>
    ''' Reduces a host to its registrable part by counting dot-separated labels in the host before
    ''' the first "/".
    ''' </summary>
    Public Function 取淨網域(ByVal iurlURL As String) As String
        iurlURL = Regex.Replace(iurlURL, "http://|https://|ftp://|ftps://|www.", "", RegexOptions.IgnoreCase)
        Dim s As String = Me.取指定資料(iurlURL.Trim, 0, "/"c)

        ' Two labels, as in "example.com", are already the bare domain.
        If UBound(s.Split("."c)) = 1 Then
            Return s
        Else
            If UBound(s.Split("."c)) = 2 Then
                ' With three labels, a middle label of five or more characters is taken as the
                ' name itself, so "sub.example.com" takes the shortening branch.
                If Me.取指定資料(s.Trim, 1, "."c).Length >= 5 Then
                    Return Me.取往後資料(s.Trim, "."c)
                Else
                    ' A short middle label is only dropped from the front when the last label is
                    ' in this generic-TLD list. "mail.abc.com" is shortened, while "bbc.co.uk" has
                    ' a middle label "co" and last label "uk", so it is returned whole.
                    If Me.查字等於字(Me.取指定資料(s.Trim, 2, "."c), False, New String() {"aero", "asia", "biz", "com", "coop", "edu", "gov", "info", "int", "jobs", "mil", "mobi", "museum", "name", "net", "org", "pro", "tel", "travel", "xxx"}) Then
                        Return Me.取往後資料(s.Trim, "."c)
                    Else
                        Return s.Trim
                    End If
                End If
            Else
                Return Me.取往後資料(s.Trim, "."c)
            End If
        End If
    End Function

#Region " Check URL "

    ''' <summary>
    ''' Downloads the full body, not only the headers; any failure, including a timeout or an HTTP
    ''' error, gives False.
    ''' </summary>
    Public Function 查網頁存在(ByVal iurlURL As String) As Boolean
        Dim wpg As New WebClient()

        Try
            Dim data As Byte()
            data = wpg.DownloadData(iurlURL)
            Return True

        Catch err As Exception
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Sends a HEAD request and compares the final response address with the one requested. A match
    ''' gives Yes, a different page on the same bare domain gives No, and a different domain gives
    ''' Redirect with that domain left in psMessage.
    ''' </summary>
    Public Function 查遠程文件存在(ByVal iurlURL As String) As eExist
        If iurlURL.Trim <> "" Then
            ' Both sides are lowercased for comparison so that case differences do not count as a
            ' redirect; the request itself keeps the address as given.
            Dim sLowerURL As String = iurlURL.ToLower
            Try
                Dim hwr As HttpWebRequest = WebRequest.Create(iurlURL)
                hwr.Method = "HEAD"
                Dim hwr2 As HttpWebResponse = hwr.GetResponse
                ' If the request had no trailing slash and the response does, the slash is removed
                ' so that "…/dir" and "…/dir/" still match. sText is a shared class field, so its
                ' value is overwritten by each call.
                If iurlURL.Trim.EndsWith("/") Then
                    sText = hwr2.ResponseUri.ToString.ToLower
                Else
                    If hwr2.ResponseUri.ToString.Trim.EndsWith("/") Then
                        sText = Me.除最後資料(hwr2.ResponseUri.ToString.Trim, "/"c).ToLower
                    Else
                        sText = hwr2.ResponseUri.ToString.ToLower
                    End If
                End If
                hwr2.Close()

                If sText = sLowerURL.Trim Then
                    '--Old page

                    Return eExist.Yes
                Else
                    '--New page

                    If 取淨網域(sText) = 取淨網域(sLowerURL.Trim) Then

                        Return eExist.No
                    Else

                        psMessage = 取淨網域(sText)
                        Return eExist.Redirect
                    End If
                End If

            Catch err As Exception
                psMessage = err.Message
                ' The HTTP status is recognized only from the exception text, so any message
                ' containing "404" counts as not found and other failures give Err.
                If 查句子含字(psMessage, New String() {"404"}) Then
                    Return eExist.No
                Else
                    Return eExist.Err
                End If

            End Try
        Else
            Return eExist.No
        End If

    End Function

    Public Function 查網址格式(ByVal iurlURL As String, Optional ByVal bRequireLeading As Boolean = True) As Boolean
        Dim patt As String
        Dim sChangedURL As String
        If Me.查非無非空(iurlURL) Then
            If bRequireLeading Then
                ' Requires an http, https, ftp or ftps scheme and at least one dotted host label.
                ' The pattern is anchored only at the start, so trailing characters after a valid
                ' prefix still match.
                patt = "^(ht|f)tp(s)?://([\w-]+\.)+[\w-]+(/[\w- ./?%&=]*)?"
            Else
                ' Without the scheme requirement the pattern is unanchored, so a dotted host
                ' anywhere in the string is enough.
                patt = "([\w-]+\.)+[\w-]+(/[\w- ./?%&=]*)?"
                sChangedURL = Regex.Replace(iurlURL, "http://|https://|ftp://|ftps://", "", RegexOptions.IgnoreCase)
            End If

            ' Only the text before "?" is tested, so query strings with characters outside the
            ' path class do not cause a failure.
            If Regex.IsMatch(Me.除往後資料(iurlURL.Trim, "?"c, False), patt, RegexOptions.IgnoreCase) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    Public Function 查網域格式(ByVal iURLRoot As String) As Boolean
        ' A name with no dot is rejected at once.
        If Me.查句子含字(iURLRoot, New String() {"."}) Then
            Dim bTrue As Boolean = False
            Dim s As String() = iURLRoot.Trim.Split(New Char() {"."c})

            For Each ss As String In s
                ' Each label must be 1 to 63 characters long, so "a..b" fails on its empty middle
                ' label.
                If ss.Length > 63 Or ss.Length < 1 Then
                    bTrue = True
                End If

                ' A label may not start or end with a hyphen; any rule broken by any label sets
                ' the flag and the loop continues to the end.
                If ss.StartsWith("-") Or ss.EndsWith("-") Then
                    bTrue = True
                End If

                If Me.查句子含字(ss.Trim, New String() {" ", "~", "`", "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "_", "+", "=", "{", "[", "}", "]", "|", "\", ":", ";", Chr(34), "'", "<", ",", ">", "?", "/"}) Then
                    bTrue = True
                End If
            Next

            If bTrue Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Public Function 查是IP網域(ByVal iURLRoot As String) As Boolean
        iURLRoot = Me.除最後往後資料(iURLRoot, ":"c, False)
        Dim bTrue As Boolean = True
        Dim s As String() = iURLRoot.Trim.Split(New Char() {"."c})

        ' Exactly four dot-separated parts are required, and every one must be numeric.
        If UBound(s) = 3 Then
            For Each ss As String In s
                If Not IsNumeric(ss) Then
                    bTrue = False
                End If
            Next
            Return bTrue
        Else
            Return False
        End If
    End Function

    Public Function 查電郵址格式(ByVal iurlEmail As String) As Boolean
        If 查非無非空(iurlEmail) Then
            ' The local part is either a quoted string or text that starts and ends with an
            ' alphanumeric character and has no consecutive dots. The domain is either a bracketed
            ' dotted-number literal or dotted labels ending in a 2 to 6 letter suffix.
            If Regex.IsMatch(iurlEmail.Trim, "^(?(" & Chr(34) & ")(" & Chr(34) & ".+?" & Chr(34) & "@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$", RegexOptions.IgnoreCase) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

#End Region

    Public Function 查網址含網頁(ByVal iurlURL As String) As Boolean
        If iurlURL = "" Then
            Return False
        Else
            ' Uses the same page test as 取網址副網址_含斜線不含網頁xx, so "…/index.php" and "…/list?id=1" are
            ' both pages.
            If 查句子含字(Me.取最後資料(iurlURL, New Char() {"/"c}), New String() {".htm", ".asp", ".js", ".cgi", ".php", ".cfm", ".do", "?"}) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Function 查網址含文件名(ByVal iurlURL As String, fileExtension As String) As Boolean
        ' A trailing "/" means the URL names a folder, so it has no file name.
        If iurlURL.Trim.EndsWith("/") Then
            Return False
        Else
            iurlURL = Me.取最後資料(iurlURL.Trim, New Char() {"/"c})
            ' The comparison is case-sensitive, so ".JPG" does not match ".jpg".
            If iurlURL.EndsWith(fileExtension) Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    Public Function 查網址含文件(ByVal iurlURL As String) As Boolean
        If iurlURL.Trim.EndsWith("/") Then
            Return False
        Else
            iurlURL = Me.取最後資料(iurlURL.Trim, New Char() {"/"c})
            ' Counts the URL as containing a file when the text after the last dot of the last
            ' segment is not blank.
            If Me.取最後資料(iurlURL.Trim, New Char() {"."c}).Trim <> "" Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    Public Function 查網址相關連(ByVal iurlURL1 As String, ByVal iurlURL2 As String) As Boolean
        If iurlURL1.Trim = "" Or iurlURL2.Trim = "" Then
            Return False
        Else
            ' The two URLs are related when either bare domain contains the other, so
            ' "shop.example.com" and "example.com" are related.
            If Me.查句子含字(取淨網域(iurlURL1), New String() {取淨網域(iurlURL2)}) Or Me.查句子含字(取淨網域(iurlURL2), New String() {取淨網域(iurlURL1)}) Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

#End Region

#Region " Translate "
    Public Function 翻HTML為文字(ByVal sHTML As String) As String
        If sHTML.Trim <> "" Then
            ' Table markup is handled before the general tag strip, because that strip would
            ' delete cell and row tags without leaving any spacing. The pattern "&nbsp;?" matches
            ' with or without the semicolon.
            sHTML = Regex.Replace(sHTML, "&nbsp;?|</td>|<tr.+?>", "", RegexOptions.IgnoreCase)
            sHTML = Regex.Replace(sHTML, "<td.*?>", " ", RegexOptions.IgnoreCase)
            ' Row, list-end and ordered-list tags become line breaks so the text keeps one line
            ' per row.
            sHTML = Regex.Replace(sHTML, "</tr>|</ul>|<ol>", vbNewLine, RegexOptions.IgnoreCase)
            sHTML = Regex.Replace(sHTML, "&amp;", "&", RegexOptions.IgnoreCase)
            sHTML = Regex.Replace(sHTML, "&#39;", "'", RegexOptions.IgnoreCase)
            ' All remaining tags are removed after the layout tags have been replaced.
            sHTML = Regex.Replace(sHTML, "<[^>]*>", "", RegexOptions.IgnoreCase)
            sHTML = Regex.Replace(sHTML, "&quot;?", Chr(34), RegexOptions.IgnoreCase)
            Return sHTML
        Else
            Return ""
        End If
    End Function

    Public Function 解HTML為字串(ByVal sHTML As String) As String
        If sHTML Is Nothing Then
            Return ""
        Else
            ' Null input gives "" instead of being passed to the decoder.
            Return HttpUtility.HtmlDecode(sHTML)
        End If
    End Function

    Public Function 編字串為HTML(ByVal sString As String) As String
        If sString Is Nothing Then
            Return ""
        Else
            Return HttpUtility.HtmlEncode(sString)
        End If
    End Function

    Public Function 解URL為字串(ByVal iurlURL As String) As String
        If iurlURL Is Nothing Then
            Return ""
        Else
            Return HttpUtility.UrlDecode(iurlURL)
        End If
    End Function

    Public Function 解字串為URL(ByVal sString As String) As String
        If sString Is Nothing Then
            Return ""
        Else
            ' UrlEncodeUnicode writes non-ASCII characters in the %uXXXX form, not as UTF-8 byte
            ' escapes.
            Return HttpUtility.UrlEncodeUnicode(sString)
        End If
    End Function

#End Region

End Class
