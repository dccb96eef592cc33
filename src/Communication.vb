''' <summary>
''' Transport-neutral base class. It holds the last error as a flag plus text, and provides a
''' send-then-read call and a size-capped error log.
''' </summary>
Public MustInherit Class Communication
    ''' <summary>
    ''' The last error is kept here as a flag and a message, and subclasses can reach it only
    ''' through the overridable properties below.
    ''' </summary>
    Private errorSign As Boolean = False
    Private errorContent As String = "No errors were encountered"
    Const LOG_LINE_MAX = 10000

    'Sub =======================================================================
    Public Sub New()
        errorSign = False
    End Sub

    'Property ==================================================================
    Public Overridable Property ErrorFlag() As Boolean
        Get
            ' Both branches return the stored flag, so the getter reports errorSign unchanged.
            If errorSign = False Then
                Return False
            Else
                Return errorSign
            End If
        End Get
        Set(ByVal value As Boolean)
            errorSign = value
        End Set
    End Property
    Public Overridable Property ErrorContents() As String
        Get
            Return errorContent
        End Get
        Set(ByVal value As String)
            errorContent = value
        End Set
    End Property

    'Method ====================================================================
    Public MustOverride Sub Tx(ByVal word As String)
    Public MustOverride Function Rx() As String
    ''' <summary>
    ''' Tx runs before Rx, so whatever Rx returns is taken as the reply to the word just sent.
    ''' </summary>
    Public Overridable Function TxRx(ByVal word As String) As String
        Tx(word)
        Dim recieveStr As String = Rx()

        Return recieveStr
    End Function

    Public MustOverride Sub Open()
    Public MustOverride Sub Close()

    Public Sub OutputErrorLog(ByVal filePath As String)
        ' Each entry is the current time, a comma, then the current ErrorContents, ending in a
        ' line break.
        Dim logStr As String = DateTime.Now & "," & ErrorContents & vbCrLf
        ' Reading and rewriting both use Shift_JIS, so Japanese messages written earlier read back
        ' intact when the file is trimmed.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

        If System.IO.File.Exists(filePath) = True Then
            Dim logFileStr() As String = System.IO.File.ReadAllLines(filePath, enc)
            Dim logLineNo As Integer = logFileStr.Length
            If logLineNo >= LOG_LINE_MAX Then
                Dim logStrAry(LOG_LINE_MAX - 1) As String
                Dim lineOffset As Integer = logLineNo - LOG_LINE_MAX
                For i = 0 To logLineNo
                    If i > lineOffset And i < logLineNo Then
                        logStrAry(i - 1 - lineOffset) = logFileStr(i)
                    ElseIf i = logLineNo Then
                        logStrAry(i - 1 - lineOffset) = logStr
                    End If
                Next

                System.IO.File.WriteAllLines(filePath, logStrAry, enc)
            Else
                ' logStr already ends in vbCrLf, so each appended entry is followed by a blank
                ' line, and those blank lines count toward LOG_LINE_MAX.
                System.IO.File.AppendAllText(filePath, logStr & vbCrLf, enc)
            End If
        Else
            'ファイルを作成して書き込む
            System.IO.File.AppendAllText(filePath, logStr & vbCrLf, enc)
        End If
    End Sub
End Class
