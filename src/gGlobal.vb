' Holds shared flags and a small INI reader. ReadINI reads the whole file as text in the system
' default encoding on every call, then ReadFromString finds the section header and scans the lines
' under it for the key. Each miss, including a missing or empty file, yields an empty string.
Imports System
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Text


Module gGlobal
    Public g_DeviceConnect As Boolean
    Public BlueType As Integer
#Region "读INI文件"
    Private Function ReadFile(ByVal mFileName As String) As String
        Dim aFile As New StreamReader(mFileName, System.Text.Encoding.Default)
        Dim aStr As String
        aStr = aFile.ReadToEnd
        aFile.Close()
        Return aStr
    End Function
    Private Function ReadIniFile(ByVal fileName As String) As String
        If File.Exists(fileName) Then
            Return gGlobal.ReadFile(fileName)
        Else
            Return ""
        End If
    End Function


    '规定项目KEY的前面部分，如[Start]，必须放在一行，Start前后不能有其它字符。
    Public Function ReadINI(ByVal fileName As String, ByVal mItem As String, ByVal mContent As String) As String
        '读取fileName文件中mItem项目的mContent数据
        '格式是mContent=.....,且mContent一定要放在一行中
        Dim mStr As String = ""
        mStr = gGlobal.ReadIniFile(fileName) '读取指定的参数项目
        If mStr <> "" Then
            Return gGlobal.ReadFromString(mStr, mItem, mContent)  '读取指定的参数项目的内容
        Else
            Return ""
        End If
    End Function
    Private Function ReadFromString(ByVal rStr As String, ByVal mItem As String, ByVal mContent As String) As String
        '从一段文本中,读取项目mItem下的内容mContent。rStr是从文本文件中读取的数据
        Dim tStr() As String
        Dim ic As Integer
        Dim tStr1 As String
        Dim origStr As String
        Dim cch() As Char

        ReDim cch(3)
        cch(0) = " "
        cch(1) = vbLf
        cch(2) = vbCr
        cch(3) = vbTab

        origStr = rStr
        '转换为大写，进行查找
        rStr = rStr.ToUpper
        mItem = mItem.ToUpper
        mContent = mContent.ToUpper
        ' Matching ignores case: text, section and key are uppercased, the first "[SECTION]" found
        ' anywhere in the text is used, and the value is cut from the original text so it keeps
        ' its case.
        ic = rStr.IndexOf("[" + mItem + "]")
        If ic >= 0 Then
            '从ic位置开始分离字符串并传给tStr1,然后按vbLf分离tStr1
            tStr1 = origStr.Substring(ic)
            tStr = tStr1.Split(vbLf)
            ' Element 0 is the rest of the header line, so the scan starts at 1; trimming strips
            ' spaces, tabs, CR and LF from both ends, and the next line starting with "[" ends the
            ' section. A line such as "SN = 1" does not match, since the key must touch the "=".
            For i As Integer = 1 To UBound(tStr)
                tStr(i) = tStr(i).Trim(cch)  '去除tStr(i)两端的vbCr
                If tStr(i).StartsWith("[") Then '到了下一个项目，但未找到要求的KEY
                    Return ""
                End If
                '将tStr(i)全部转换成大写，并与mContent比较
                rStr = tStr(i).ToUpper
                ' The key must be followed directly by "=", and the value starts after it. Example:
                ' "SN=1234" gives "1234".
                If rStr.StartsWith(mContent & "=") Then '如果是以指定的字符串开头
                    '将项目中的数据部分取出
                    Return tStr(i).Substring(mContent.Length + 1)
                End If
            Next

        Else
            Return ""
        End If

        Return ""
    End Function


#End Region

End Module
