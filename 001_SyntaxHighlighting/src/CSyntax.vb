' Turns the plain text of a RichTextBox into RTF with colored strings, comments, numbers and
' Visual Basic keywords, operators and function names, then assigns that RTF back in one step.
' HighLightRichEdit is the entry point: on its first call it runs ReadSTX, which has ReadDetail
' parse the built-in syntax and style strings into CFont objects, flags and delimited keyword
' sets, and then caches each style's RTF head and tail plus the color table. HighLightCtrl cuts
' the text into chunks of about 4000 characters that end at a line feed, escapes and pads them,
' and feeds each line to HighLightLine. HighLightLine splits the line on spaces and passes each
' word through TreatComment, TreatQuot and TreatKeyWord. m_iCommState and m_iQuotState carry
' across words and lines, so a string or block comment opened on one line can color the following
' ones; both are reset at the start of each run.
Imports System.Drawing
Imports System.Windows.Forms

Public Class CSyntax

    '====================================================================
    '           Public Event
    '           定义一个Progress Event 以在HighLight时报告进度
    '====================================================================
    Public Event Progress(ByVal Value As Integer)

    '===================================================================
    '               属性：语法定义部分
    '===================================================================
    Private m_initSTX As Boolean

    '缓冲输出，加快HighLight的速度
    Private m_oString As CStringBuilder

    '该语法定义的名称（Title）
    Private m_sTitle As String

    '单行注释标识1
    Private m_sLnCommFlag1 As String
    '单行注释标识2
    Private m_sLnCommFlag2 As String

    '快注释其实标识1
    Private m_sBlkCommHead1 As String
    '快注释的结尾标识1
    Private m_sBlkCommFoot1 As String

    '快注释其实标识2
    Private m_sBlkCommHead2 As String
    '快注释的结尾标识2
    Private m_sBlkCommFoot2 As String

    '快注释的样式定义的所有信息
    Private m_objCommFont As CFont
    '快注释的Rtf头部,不在每次HighLight时重复计算,加快速度
    Private m_sCommRtfHead As String
    '快注释的Rtf尾部,不在每次HighLight时重复计算,加快速度
    Private m_sCommRtfFoot As String

    '数字的样式定义的所有信息
    Private m_objNumFont As CFont
    '数字的Rtf头部,不在每次HighLight时重复计算,加快速度
    Private m_sNumRtfHead As String
    '数字的Rtf尾部,不在每次HighLight时重复计算,加快速度
    Private m_sNumRtfFoot As String

    '关键字个数
    Private m_iKwdCount As Integer
    '所有关键字集合列表
    Private m_sKwdSet() As String
    '所有关键字标识列表
    Private m_sKwdTitle() As String
    '每一种类型的关键字的样式定义的所有信息
    Private m_objKwdFont() As CFont
    '关键字的Rtf头部,不在每次HighLight时重复计算,加快速度
    Private m_sKwdRtfHead() As String
    '关键字的Rtf尾部,不在每次HighLight时重复计算,加快速度
    Private m_sKwdRtfFoot() As String

    '对关键字区分大小写
    Private m_bCase As Boolean

    '字符串标识1，如Vb中使用的"
    Private m_sQuotFlag1 As String
    '字符串标识2，在一些特殊的语法中定义了两个字符串标识，如Html中的'，"
    Private m_sQuotFlag2 As String

    '是否允许多行表示字符串
    Private m_bMultiLine As Boolean

    '字符串的样式定义的所有信息
    Private m_objQuotFont As CFont
    '字符串的Rtf头部,不在每次HighLight时重复计算,加快速度
    Private m_sQuotRtfHead As String
    '字符串的Rtf尾部,不在每次HighLight时重复计算,加快速度
    Private m_sQuotRtfFoot As String

    '转义符，如\b这个字符将被认为是一个转义字符，将被忽略
    Private m_sEscape As String

    '颜色管理类
    Private m_objColorManager As CColor

    '颜色表
    Private m_sColorRtf As String

    '===================================================================
    '               属性：语法高亮部分
    '===================================================================
    '支持的分隔符
    Private Const DELIMITER As String = ",(){}[]-+*%/='~!&|\<>?:;."
    ''' <summary>
    ''' Words of the line being processed: HighLightLine fills this by splitting on spaces, the
    ''' Treat functions rewrite its entries in place, and it is then joined back with spaces.
    ''' </summary>
    Private m_sWord() As String
    'State = 0表示此时还未进入字符串域
    '      = 1表示此时在字符串域中，而且字符串的表示符为m_sQuotFlag1
    '      = 2表示此时在字符串域中，而且字符串的表示符为m_sQuotFlag2
    Private m_iQuotState As Integer
    'State = 0表示此时还未进入注释域
    '      = 1表示此时是行注释，用单行注释标示符m_sLnCommFlag1
    '      = 2表示此时是行注释，用单行注释标示符m_sLnCommFlag2
    '      = 3表示此时是块注释，用块注释标示符1m_sBlkCommHead1
    '      = 4表示此时是块注释，用块注释标示符2m_sBlkCommHead2
    Private m_iCommState As Integer

    '===================================================================
    '               Rtf相关
    '===================================================================
    Private Const HEAD_FIRST As String = "{\rtf1\ansi\ansicpg936\deff0{\fonttbl{\f0\fnil;}}{\colortbl ;"
    ''' <summary>
    ''' HighLightCtrl appends the font size in half-points right after \fs, followed by a space that
    ''' ends the control word; the cached color table sits between HEAD_FIRST, which opens the color
    ''' table, and this closing brace.
    ''' </summary>
    Private Const HEAD_LAST As String = "}\viewkind4\uc1\pard\lang2052\f0\fs"
    Private Const HEAD_HTML As String = "<PRE>"
    Private Const TAIL_HTML As String = "</PRE>"

    '===================================================================
    '               语法（Syntax）定义
    '===================================================================
    Private Const STX_BASE As String = _
        "#QUOTATION1="",#QUOTATION2=,#CONTINUE_QUOTE=,#LINECOMMENT=',#LINECOMMENT2=rem,#COMMENTON=,#COMMENTOFF=,#COMMENTON2=,#COMMENTOFF2=,#ESCAPE=,#CASE=n"

    ''' <summary>
    ''' Each style string is a comma list of key=value pairs read by ReadFont; an empty value leaves
    ''' that attribute unset, and a ForeColor or backcolor value is an ARGB integer passed to
    ''' Color.FromArgb.
    ''' </summary>
    Private Const STX_QUOTATION As String = _
        "ForeColor=-2354116,backcolor=,bold=,italic=,underline=,strike="

    Private Const STX_COMMENT As String = _
        "ForeColor=-13726889,backcolor=,bold=,italic=,underline=,strike="

    Private Const STX_NUMBER As String = _
        "ForeColor=0,backcolor=,bold=,italic=,underline=,strike="

    Private Const STX_OPERATOR As String = _
        "ForeColor=0,backcolor=,bold=,italic=,underline=,strike="


    Private Const STX_KEYWORD As String = _
        "ForeColor=-16776961,backcolor=,bold=,italic=,underline=,strike="

    Private Const STX_FUNCTION As String = _
        "ForeColor=-16776961,backcolor=,bold=,italic=,underline=,strike="

    ''' <summary>
    ''' Word lists are split on commas, so an entry can't be a comma itself. An entry matches only a
    ''' word standing alone between spaces, so a+b written without spaces is never split into
    ''' operators.
    ''' </summary>
    Private Const VB_OPERATORS As String = _
        "&,+,-,*,/,\,^,>,<,>=,<=,<>,=,%"

    ''' <summary>
    ''' Duplicate entries such as Print do no harm, because TreatKeyWord only asks whether the word
    ''' occurs somewhere in the set.
    ''' </summary>
    Private Const VB_KEYWORDS As String = _
        "Access,AddressOf,Alias,And,Any,AppActivate,Append,Array,As," & _
        "Base,Beep,Binary,Boolean,ByRef,ByVal,Byte,Cancel,Call,Case,ChDir,ChDrive,Choose,Close,Collection,Compare,Const,Currency," & _
        "Declare,Dim,Do,DoEvents,Double,Each,Else,ElseIf,Empty,End,Enum,Environ,Erase,Err,Error,Exit,Explicit," & _
        "False,FileCopy,For,Form,Function,Get,GoSub,GoTo," & _
        "If,In,Input,Integer,Is," & _
        "Kill,Let,Lib,Like,Line,Load,Lock,Long,Loop," & _
        "Me,MkDir,Mod,Module,MsgBox," & _
        "New,Next,Not,Nothing,Null," & _
        "Object,On,Open,Option,Optional,Or,Output," & _
        "Print,Print,Private,Property,Public,Put," & _
        "ReDim,Read,Reset,Resume,Return,RmDir," & _
        "Seek,Select,SendKeys,Set,SetAttr,Shared,Shell,Single,Static,Step,Stop,String,Sub,Switch," & _
        "Tab,Then,To,True,Type,TypeName," & _
        "Unlock,Until," & _
        "Variant," & _
        "Wend,While,With,Write," & _
        "Xor"

    ''' <summary>
    ''' The empty entry between WeekdayName and Year becomes two adjacent Chr(3) markers in the
    ''' stored set, so an empty word, as produced by two spaces in a row, is matched here and
    ''' wrapped in the function style with no text between head and tail.
    ''' </summary>
    Private Const VB_FUNCTIONS As String = _
        "Abs,Asc,Atn," & _
        "CBool,CByte,CCur,CDate,CDbl,CDec,CInt,CLng,CSng,CStr,CVErr,CVar,Chr,Command,Cos,CreateObject,CurDir," & _
        "DDB,Date,DateAdd,DateDiff,DatePart,DateSerial,DateValue,Day,DeleteSetting," & _
        "EOF,Eqv,Exp," & _
        "FV,FileAttr,FileDateTime,FileLen,Filter,Fix,Format,FormatCurrency,FormatDateTime,FormatNumber,FormatPercent,FreeFile," & _
        "GetAllSettings,GetAttr,GetObject,GetSetting," & _
        "Hex,Hour," & _
        "IIf,IPmt,IRR,Imp,InStr,InStrRev,InputBox,IsArray,IsDate,IsEmpty,IsError,IsMissing,IsNull,IsNumeric,IsObject," & _
        "Join," & _
        "LBound,LCase,LOF,LSet,LTrim,Left,Len,LoadPicture,LoadResData,LoadResPicture,LoadResString,Loc,Log," & _
        "MIRR,MacID,MacScript,Mid,Minute,Month,MonthName," & _
        "NPV,NPer,Now," & _
        "Oct," & _
        "PPmt," & _
        "QBColor," & _
        "RGB,RSet,RTrim,Random,Randomize,Rate,Replace,Right,Rnd,Round," & _
        "SLN,SYD,SaveSetting,Second,Sgn,Sin,Space,Split,Sqr,StrComp,StrConv,StrReverse," & _
        "Tan,Time,TimeSerial,TimeValue," & _
        "UBound,UCase," & _
        "Val,VarPtr,VarType,Weekday,WeekdayName,,Year"

    ''' <summary>
    ''' Creates the color manager and the three single-style fonts up front because ReadFont writes
    ''' into them and registers colors during ReadDetail; keyword fonts are created later, one per
    ''' set, by ReadKeys.
    ''' </summary>
    Public Sub New()
        '创建一个新的CSyntax实例的同时也会自动的创建CFont和CColor实例，以保证以下过程中不会出现None-Object属性的情况
        m_objColorManager = New CColor
        m_objCommFont = New CFont
        m_objQuotFont = New CFont
        m_objNumFont = New CFont

        'm_oString用于缓冲HighLight时的输出
        m_oString = New CStringBuilder
    End Sub

    ''' <summary>
    ''' Syntax definitions are parsed only on the first call for this instance; later calls reuse
    ''' the cached RTF pieces.
    ''' </summary>
    Public Sub HighLightRichEdit(ByRef ctrl As RichTextBox)
        If Not m_initSTX Then ReadSTX()

        ' The selection is saved here and restored afterwards because HighLightCtrl replaces the
        ' whole Rtf content of the control.
        Dim lSelStart As Long
        Dim lSelLength As Long
        lSelStart = ctrl.SelectionStart
        lSelLength = ctrl.SelectionLength

        HighLightCtrl(ctrl)
        'restore to the original position
        ctrl.SelectionStart = lSelStart
        ctrl.SelectionLength = lSelLength

    End Sub
    ''' <summary>
    ''' Must run after ReadDetail, because the heads are built from the color manager only once
    ''' every style color has been added to it. The color table cached in m_sColorRtf comes from
    ''' that same filled manager, so heads and table agree.
    ''' </summary>
    Private Sub ReadSTX()
        ReadDetail()

        m_sQuotRtfHead = m_objQuotFont.getRtfHead(m_objColorManager)
        m_sQuotRtfFoot = m_objQuotFont.getRtfTail

        m_sCommRtfHead = m_objCommFont.getRtfHead(m_objColorManager)
        m_sCommRtfFoot = m_objCommFont.getRtfTail

        m_sNumRtfHead = m_objNumFont.getRtfHead(m_objColorManager)
        m_sNumRtfFoot = m_objNumFont.getRtfTail

        m_sColorRtf = m_objColorManager.ComStr
        Dim index As Integer
        ' Keyword arrays are 1-based: ReadKeys fills indices 1 through m_iKwdCount and leaves
        ' index 0 empty.
        For index = 1 To m_iKwdCount
            m_sKwdRtfHead(index) = m_objKwdFont(index).getRtfHead(m_objColorManager)
            m_sKwdRtfFoot(index) = m_objKwdFont(index).getRtfTail
        Next
        m_initSTX = True
End Sub

''' <summary>
''' Fills the syntax settings from the constant strings: first the three single styles, then the
''' keyword, operator and function sets in that order, then the base flags. Because TreatKeyWord
''' stops at the first set that holds a word, a word listed in two sets takes the style of the
''' earlier set.
''' </summary>
Private Sub ReadDetail()
    '   本部分为一初始化部分，使用VB的语法定义，初始化字符集，包括关键字集，函数集，运算符集
    '   进行其他信息的初始化，包括颜色定义,字符串定义，单行注释定义，块注释定义
    '   当然只需要将以下用常数定义的大字符串移到一STX文件中就可以实现一种语法定义
    '   通过分析语法的各种属性，将其解析为属性集和属性。

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 定义字符串的字体样式
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Dim sSplit() As String
    Dim i As Integer
    Dim Index As Integer
    Dim sCurStyle As String
    ' Each entry is escaped by PreFormat and then split inside ReadFont at its first '=', whose
    ' position is i.
    sSplit = Split(STX_QUOTATION, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        PreFormat(sCurStyle)
        i = InStr(sCurStyle, "=")
        ReadFont(sCurStyle, i, m_objQuotFont)
    Next


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 定义注释的字体样式
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    sSplit = Split(STX_COMMENT, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        PreFormat(sCurStyle)
        i = InStr(sCurStyle, "=")
        ReadFont(sCurStyle, i, m_objCommFont)
    Next

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 定义数字的字体样式
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    sSplit = Split(STX_NUMBER, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        PreFormat(sCurStyle)
        i = InStr(sCurStyle, "=")
        ReadFont(sCurStyle, i, m_objNumFont)
    Next

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' 定义关键字
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ReadKeys("Keyword", STX_KEYWORD, VB_KEYWORDS)

    ReadKeys("Operator", STX_OPERATOR, VB_OPERATORS)

    ReadKeys("Function", STX_FUNCTION, VB_FUNCTIONS)

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '   定义其他基本信息
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Dim sKey As String
    Dim sValue As String
    ' Base flags are parsed after the keyword sets, so ReadKeys above saw m_bCase before #CASE set
    ' it; with #CASE=n both give upper-cased matching. Entries are split on commas, so no value
    ' here can contain one, while a value may contain '=' because only the first '=' separates key
    ' from value.
    sSplit = Split(STX_BASE, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        i = InStr(sCurStyle, "=")
        ' Example: #QUOTATION1=" gives key #QUOTATION1 and a one-character value holding the quote
        ' mark; #QUOTATION2= gives an empty value, which the Treat functions test for and skip.
        sKey = Trim(Left(sCurStyle, i - 1))
        sValue = Trim(Right(sCurStyle, Len(sCurStyle) - i))

        ' Keys are compared upper-cased, so lower-case keys match as well; unknown keys fall into
        ' Case Else and are ignored.
        Select Case UCase(sKey)
            Case "#TITLE"
                m_sTitle = sValue
            Case "#QUOTATION1"
                m_sQuotFlag1 = sValue
            Case "#QUOTATION2"
                m_sQuotFlag2 = sValue
            Case "#CONTINUE_QUOTE"
                ' Only the value y, in any case, turns a flag on; anything else, empty included,
                ' leaves it off.
                m_bMultiLine = IIf(LCase(sValue) = "y", True, False)
            Case "#LINECOMMENT"
                m_sLnCommFlag1 = sValue
            Case "#LINECOMMENT2"
                m_sLnCommFlag2 = sValue
            Case "#COMMENTON"
                m_sBlkCommHead1 = sValue
            Case "#COMMENTOFF"
                m_sBlkCommFoot1 = sValue
            Case "#COMMENTON2"
                m_sBlkCommHead2 = sValue
            Case "#COMMENTOFF2"
                m_sBlkCommFoot2 = sValue
            Case "#CASE"
                m_bCase = IIf(LCase(sValue) = "y", True, False)
            Case "#ESCAPE"
                m_sEscape = sValue
            Case Else
        End Select
    Next

End Sub

''' <summary>
''' Doubles backslashes and escapes braces, the characters RTF treats as control characters.
''' Backslashes go first so the backslashes added before braces are not doubled again.
''' </summary>
Private Sub PreFormat(ByRef s As String)
    ' 由于为了应用于Rtf格式，必须将rtf中的关键字符Escape
    s = Replace(Replace(Replace(s, "\", "\\"), "{", "\{"), "}", "\}")
End Sub

''' <summary>
''' Appends a new style set at index m_iKwdCount + 1, growing the five parallel arrays with ReDim
''' Preserve so earlier sets survive. The word list is stored as one string with Chr(3) before and
''' after every entry: "As,Dim" becomes Chr(3) &amp; "AS" &amp; Chr(3) &amp; "DIM" &amp; Chr(3) when
''' m_bCase is false, so TreatKeyWord finds a whole word with a single InStr.
''' </summary>
Private Sub ReadKeys(ByVal KeyName As String, ByVal KeySTX As String, ByVal Keywords As String)
    Dim sKey As String
    Dim sSplit() As String
    Dim Index As Integer
    Dim sCurStyle As String
    Dim i As Integer

    sKey = KeyName

    m_iKwdCount = m_iKwdCount + 1
    ReDim Preserve m_sKwdSet(m_iKwdCount)
    ReDim Preserve m_sKwdTitle(m_iKwdCount)
    ReDim Preserve m_objKwdFont(m_iKwdCount)
    ReDim Preserve m_sKwdRtfHead(m_iKwdCount)
    ReDim Preserve m_sKwdRtfFoot(m_iKwdCount)

    ' Each set gets its own CFont so ReadSTX can build a separate head and tail per set.
    m_objKwdFont(m_iKwdCount) = New CFont

    m_sKwdTitle(m_iKwdCount) = sKey
    m_sKwdSet(m_iKwdCount) = Chr(3)
    sSplit = Split(KeySTX, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        PreFormat(sCurStyle)
        i = InStr(sCurStyle, "=")
        ReadFont(sCurStyle, i, m_objKwdFont(m_iKwdCount))
    Next

    sSplit = Split(Keywords, ",")
    For Index = 0 To UBound(sSplit)
        sCurStyle = sSplit(Index)
        ' Entries are trimmed and, unless matching is case-sensitive, upper-cased to fit the
        ' upper-casing TreatKeyWord applies to each word.
        m_sKwdSet(m_iKwdCount) = m_sKwdSet(m_iKwdCount) & IIf(m_bCase, Trim(sCurStyle), UCase(Trim(sCurStyle))) & Chr(3)
    Next

End Sub

''' <summary>
''' i is the position of the first '=' in sValue, found by the caller; key and value on either side
''' are trimmed, and an empty key or value leaves the font untouched. Each color is also added to
''' the color manager so it appears in the RTF color table.
''' </summary>
Private Sub ReadFont(ByVal sValue As String, ByVal i As Integer, ByRef Font As CFont)
    Dim sKey As String, s As String
    sKey = Trim(Left(sValue, i - 1))
    s = Trim(Right(sValue, Len(sValue) - i))
    If Not (sKey = "") And Not (s = "") Then
        Select Case LCase(sKey)
            Case "forecolor"
                Font.bForecolor = True
                Font.ForeColor = Color.FromArgb(CInt(s))
                m_objColorManager.AddColor(Color.FromArgb(CLng(s)))
            Case "backcolor"
                Font.bBackcolor = True
                Font.BackColor = Color.FromArgb(CInt(s))
                m_objColorManager.AddColor(Color.FromArgb(CLng(s)))
            Case "bold"
                Font.bold = IIf(LCase(s) = "y", True, False)
            Case "italic"
                Font.italic = IIf(LCase(s) = "y", True, False)
            Case "underline"
                Font.underline = IIf(LCase(s) = "y", True, False)
            Case "strike"
                Font.strike = IIf(LCase(s) = "y", True, False)
            Case Else
        End Select

    End If
End Sub

''' <summary>
''' Builds the full RTF document in m_oString: the header with the cached color table and font size,
''' then every highlighted line followed by \par, then the closing brace, and assigns it to ctrl.Rtf
''' once. Empty text returns at once and leaves the control unchanged.
''' </summary>
Private Sub HighLightCtrl(ByRef ctrl As RichTextBox)
    Dim sContext() As String
    Dim i As Long
    Dim Index As Long
    Dim lFontSize As Integer
    Dim sVbCrLf() As String
    Dim lLen As Long
    Dim lLast As Long
    Dim lCurStart As Long
    Dim iPercent As Integer, iOldPercent As Integer

    Dim s As String
    s = ctrl.Text
    lLen = Len(s)
    If lLen = 0 Then Exit Sub

    lFontSize = ctrl.Font.Size
    ' RTF \fs takes half-points, so the point size is doubled, plus one when it leaves remainder 2
    ' on division by 3: size 8 gives 17, size 9 gives 18, size 11 gives 23.
    If (lFontSize Mod 3) = 2 Then
        lFontSize = lFontSize * 2 + 1
    Else
        lFontSize = lFontSize * 2
    End If
    m_oString.Append(HEAD_FIRST & m_sColorRtf & HEAD_LAST & lFontSize & " ")

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' Initialize the state of QuotState and prepare for scan the statement
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    m_iQuotState = 0
    ' Both states start at 0 on each run; within a run they carry from one line and chunk to the
    ' next.
    m_iCommState = 0
    iOldPercent = 0

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    ' From the first character to the nearest Chr(13) or the last one of the
    ' text, all the lines within this area will be scanned.
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    lLast = 1
    ' One slot per 4000 characters plus one, used from index 1: for 10000 characters, 10000 / 4000
    ' + 1 = 3.5, which CInt rounds to 4. A chunk runs past 4000 characters to the next line feed,
    ' so the loop can end before the last slot through lLast = -1.
    ReDim sContext(CInt(lLen / 4000 + 1))
    For Index = 1 To UBound(sContext)
        ' the last character in this section will be VbLf(Chr(10))
        lCurStart = InStr(lLast + 4000, s, vbLf, vbTextCompare)
        'If there is no more vbLf in the rest text, lCurStart = 0
        If lCurStart = 0 Then
            'Take all the rest text as this section
            lCurStart = lLen
            ' No line feed at or after lLast + 4000: take everything left and mark the last chunk
            ' with lLast = -1. For 3000 characters the search starts at 4001, past the end, so the
            ' whole text becomes one chunk.
            sContext(Index) = Mid(s, lLast, lCurStart - lLast + 1)
            lLast = -1
        Else
            sContext(Index) = Mid(s, lLast, lCurStart - lLast + 1)
            ' The chunk includes the line feed that was found, and the next chunk starts just
            ' after it.
            lLast = lCurStart + 1
        End If
        ' From the first line to the nearest chr(13) or Last line of the
        ' context, all the lines within this section will be scanned.
        '是从Delimter(3,(),=。等)处分开，只要遇到其中一个delimiter就继续print到RTB
        sContext(Index) = Replace(sContext(Index), "\", "\\")
        sContext(Index) = Replace(sContext(Index), "{", "\{")
        sContext(Index) = Replace(sContext(Index), "}", "\}")
        ' The RTF escapes above must come before highlighting inserts its own control words, which
        ' are not escaped. Parentheses, semicolons, # and tabs are padded with spaces so
        ' HighLightLine's split on spaces sees them as separate words: Len(x) becomes Len, ( and x
        ' for keyword matching.
        sContext(Index) = Replace(sContext(Index), "(", " ( ")
        sContext(Index) = Replace(sContext(Index), ")", " ) ")
        sContext(Index) = Replace(sContext(Index), ";", " ; ")
        sContext(Index) = Replace(sContext(Index), "#", " # ")
        sContext(Index) = Replace(sContext(Index), vbTab, " " & vbTab & " ")
        ' The tab padding is applied twice and is undone twice after highlighting, so each pass
        ' has one matching reverse pass.
        sContext(Index) = Replace(sContext(Index), vbTab, " " & vbTab & " ")

        ' A chunk other than the last ends with the line feed found above; dropping it keeps Split
        ' from producing an empty final line that would add an extra \par.
        If lLast <> -1 AndAlso Right(sContext(Index), 1) = vbLf Then sContext(Index) = Left(sContext(Index), Len(sContext(Index)) - 1)
        sVbCrLf = Split(sContext(Index), vbLf)
        For i = 0 To UBound(sVbCrLf)
            ' HighLightLine rewrites the line in place through ByRef, and sContext(Index) is then
            ' reused as scratch space to strip the padding from the result.
            HighLightLine(sVbCrLf(i))
            '恢复被删除的delimiters
            sContext(Index) = Replace(sVbCrLf(i), " ( ", "(")
            sContext(Index) = Replace(sContext(Index), " ) ", ")")
            sContext(Index) = Replace(sContext(Index), " ; ", ";")
            sContext(Index) = Replace(sContext(Index), " # ", "#")
            sContext(Index) = Replace(sContext(Index), " " & vbTab & " ", vbTab)
            sContext(Index) = Replace(sContext(Index), " " & vbTab & " ", vbTab)
            ' \par ends the paragraph in RTF, standing in for the line feeds that Split consumed.
            sContext(Index) = sContext(Index) & "\par "
            m_oString.Append(sContext(Index))
        Next
        ' Stops after the last chunk; the remaining slots of sContext stay unused.
        If lLast = -1 Then Exit For

        ' Percent of slots done, raised only when it changes: with 4 slots, finishing slot 2
        ' raises 50. A run that leaves through Exit For raises no event for its final chunk.
        iPercent = (Index * 100) / UBound(sContext)
        If iOldPercent <> iPercent Then
            iOldPercent = iPercent
            RaiseEvent Progress(iOldPercent)
        End If
    Next
    sVbCrLf = Nothing

    ' 一次性将结果赋值给RichEdit控件，保证了速度
    ctrl.Rtf = m_oString.toString1 & "}"
    ' Clears the shared buffer so the next run starts from an empty document.
    m_oString.Reset()
End Sub


''' <summary>
''' Splits on single spaces, so two spaces in a row yield an empty word and the spacing is rebuilt
''' exactly when the words are joined with one space between each. Each word goes through the
''' comment check (only outside a string), then the string check, and gets keyword or number styling
''' only if it is not commented, holds no quote flag and no string is open.
''' </summary>
Private Sub HighLightLine(ByRef sLine As String)
    Dim lCount As Long
    Dim i As Long
    Dim bComment As Boolean

    m_sWord = Split(sLine, " ")
    lCount = UBound(m_sWord)
    For i = 0 To lCount
        '根据Syntax的不同定义可以改变顺序以提高效率
        If m_iQuotState = 0 Then bComment = TreatComment(m_sWord(i), i = lCount)
        If Not bComment Then
            ' Treat " and chr 13 as the endcall of the enclosure.
            If Not TreatQuot(m_sWord(i), i = lCount) Then
                If m_iQuotState = 0 Then TreatKeyWord(m_sWord(i))
            Else
                ' TreatQuot swapped each quote flag it handled for Chr(1) or Chr(2) so its later
                ' searches skip it; the real flags are put back here, after the RTF head or tail
                ' has been placed around them.
                If Not m_sQuotFlag1 = "" Then m_sWord(i) = Replace(m_sWord(i), Chr(1), m_sQuotFlag1)
                If Not m_sQuotFlag2 = "" Then m_sWord(i) = Replace(m_sWord(i), Chr(2), m_sQuotFlag2)
            End If
        End If
        ' padding the space
        If Not i = lCount Then m_sWord(i) = m_sWord(i) & " "
    Next
    sLine = Join(m_sWord, "")
End Sub
''' <summary>
''' Returns True when the word belongs to a comment. The word that opens a comment gets the comment
''' head prepended and the word that closes it gets the tail appended, so everything between, across
''' lines for block comments, sits in comment style. bLast marks the line's last word, where line
''' comments (states 1 and 2) end.
''' </summary>
Private Function TreatComment(ByRef sWord As String, ByVal bLast As Boolean) As Boolean
    TreatComment = False
    Select Case m_iCommState
        Case 0
            If Not m_sLnCommFlag1 = "" Then
                ' Any word whose text starts with the first line comment flag opens a comment,
                ' whether the flag stands alone or runs into the text that follows.
                If InStr(1, sWord, m_sLnCommFlag1) = 1 Then
                    m_iCommState = 1
                    sWord = m_sCommRtfHead & sWord
                    TreatComment = True
                    ' If the opening word is also the line's last, the recursive call runs in
                    ' state 1 or 2 and appends the tail at once.
                    If bLast Then TreatComment(sWord, True)
                    Exit Select
                End If
            End If
            'LineComment的作用域和QuotChar的作用域相同
            If Not m_sLnCommFlag2 = "" Then
                ' The second flag must be followed by the end of the word or by a character that
                ' is not a letter, digit or underscore: with rem, the words rem and rem: open a
                ' comment, but remark and rem_x do not.
                If InStr(1, sWord, m_sLnCommFlag2) = 1 AndAlso (Len(sWord) = Len(m_sLnCommFlag2) OrElse Not (Char.IsLetterOrDigit(sWord.Chars(Len(m_sLnCommFlag2))) OrElse sWord.Chars(Len(m_sLnCommFlag2)) = "_"c)) Then
                    m_iCommState = 2
                    sWord = m_sCommRtfHead & sWord
                    TreatComment = True
                    If bLast Then TreatComment(sWord, True)
                    Exit Select
                End If
            End If
            ' Block comments need both head and foot set; with the built-in syntax all four are
            ' empty, so these branches are skipped.
            If Not m_sBlkCommFoot1 = "" And Not m_sBlkCommHead1 = "" Then
                If InStr(1, sWord, m_sBlkCommHead1) = 1 Then
                    m_iCommState = 3
                    sWord = m_sCommRtfHead & sWord
                    TreatComment = True
                    ' The recursive call, now in state 3, checks whether the same word also
                    ' contains the foot and closes the comment at once if so.
                    TreatComment(sWord, bLast)
                    Exit Select
                End If
            End If
            If Not m_sBlkCommFoot2 = "" And Not m_sBlkCommHead2 = "" Then
                'Here Comment2's head and type maybe take the same value as comment1's.
                If InStr(1, sWord, m_sBlkCommHead2) = 1 Then
                    m_iCommState = 4
                    sWord = m_sCommRtfHead & sWord
                    TreatComment = True
                    TreatComment(sWord, bLast)
                Else
                End If
            End If
        ' Every word of a line comment is marked as comment; only the line's last word closes it
        ' and resets the state.
        Case 1, 2
            'Line Comment,which will be finished at the chr(13) or vbLf(Chr(10))
            TreatComment = True
            If bLast Then
                sWord = sWord & m_sCommRtfFoot
                m_iCommState = 0
            End If
        ' A block comment stays open across lines until a word containing the foot arrives; that
        ' word gets the tail and the state returns to 0, so the next word is checked for new
        ' comments.
        Case 3
            TreatComment = True
            'LenOne=n: avoid the condition that the head of a block-comment and the foot of oneline-comment are the same.
            If Not m_sBlkCommFoot1 = "" And Not m_sBlkCommHead1 = "" And (Len(sWord) > 1) Then
                If Not InStrRev(sWord, m_sBlkCommFoot1) = 0 Then
                    m_iCommState = 0
                    sWord = sWord & m_sCommRtfFoot
                Else
                End If
            Else
            End If
        Case 4
            TreatComment = True
            If Not m_sBlkCommFoot2 = "" And Not m_sBlkCommHead2 = "" And (Len(sWord) > 1) Then
                If Not InStrRev(sWord, m_sBlkCommFoot2) = 0 Then
                    m_iCommState = 0
                    sWord = sWord & m_sCommRtfFoot
                Else
                End If
            Else

            End If
    End Select
End Function

''' <summary>
''' Wraps a number in the number style, or a word found in a keyword set in that set's style;
''' numbers are checked first. Returns True only when a keyword set matched.
''' </summary>
Private Function TreatKeyWord(ByRef sWord As String) As Boolean
    Dim IsKey As Boolean
    Dim i As Integer
    '   比较反常的是在语法定义中关于数字的定义，要么是各个语法分别处理有些是处理数
    '   字有些不支持自定义数字的语法，要么需要定义数字及所有可能的字符和标识符集
    If IsNumeric(sWord) Then
        'Mark the word as number type which can be definded as ""or "number"
        'which is the name of style to which the formating of number composed
        sWord = m_sNumRtfHead & sWord & m_sNumRtfFoot
        GoTo quit
    End If

    '非数字其他characters，若非关键字的任一个，则继续Print每个字符。可改变顺序
    '这样会加速Treat
    For i = 1 To m_iKwdCount
        ' Each set is searched for the word enclosed in Chr(3) markers, so only whole entries
        ' match: Dim matches the entry DIM but Di does not. Without case sensitivity the word is
        ' upper-cased for the search only, and the text written out keeps its original case.
        If m_bCase Then
            If Not InStr(1, m_sKwdSet(i), Chr(3) & sWord & Chr(3), CompareMethod.Binary) = 0 Then
                IsKey = True
            End If
        Else
            If Not InStr(1, m_sKwdSet(i), Chr(3) & UCase(sWord) & Chr(3), CompareMethod.Binary) = 0 Then
                IsKey = True
            End If
        End If

        If IsKey Then
            'Ctype is a type for Composing the rtf string for each word
            'It can be defined as name of style to which the formating of keywords composed
            'or "Keyword" or "operator" for convenience

            sWord = m_sKwdRtfHead(i) & sWord & m_sKwdRtfFoot(i)
            TreatKeyWord = True
            GoTo quit
        End If
    Next
    '   关键字（Keyword,Operates,Function，包括Double,Single）都是以空字符为边界的
quit:
End Function

''' <summary>
''' Handles one quote flag per call, searching from iBegin, then calls itself for the next: an
''' opening flag gets the string head before it, a closing flag gets the tail after it, and each
''' handled flag becomes Chr(1) or Chr(2) so the next search skips it. Example in state 0 with the
''' word "abc": the first call gives head &amp; Chr(1) &amp; abc" and state 1, the second adds
''' Chr(1) &amp; tail at the end and sets state 0, the third finds nothing. Returns True if any flag
''' or escape was handled.
''' </summary>
Private Function TreatQuot(ByRef sWord As String, ByVal bLast As Boolean, Optional ByVal iBegin As Integer = 1) As Boolean
    Dim pos As Integer
    Dim isEscape As Integer
    Dim flag As String
    Select Case m_iQuotState
        Case 0 '尚未进入字符串
            pos = 0 : isEscape = 0
            If Not m_sQuotFlag1 = "" Then pos = InStr(iBegin, sWord, m_sQuotFlag1)
            ' isEscape is reused here to hold the position of the second flag.
            If Not m_sQuotFlag2 = "" Then isEscape = InStr(iBegin, sWord, m_sQuotFlag2)

            If pos = 0 And isEscape = 0 Then  'the word hasn't any quot char
                GoTo quit
            End If
            'There is a condition that the word contain two differnet flag.
            If isEscape = 0 Or ((Not pos = 0 And pos < isEscape)) Then flag = m_sQuotFlag1
            ' The flag occurring first in the word is handled first: pos 3 for the first flag and
            ' 5 for the second picks the first flag; if one flag is absent, the other is used.
            If ((Not isEscape = 0 And isEscape < pos) Or pos = 0) Then flag = m_sQuotFlag2
        Case 1   '已经进入字符串
            flag = m_sQuotFlag1

        Case 2   '已经进入字符串
            flag = m_sQuotFlag2

    End Select
    ' In states 1 and 2 only the flag that opened the string can close it, so the other flag
    ' inside a string is plain text.
    pos = InStr(iBegin, sWord, flag)
    If Not m_sEscape = "" Then
        If pos > 1 Then
            ' 如果是转义字符，则不做处理，下一次循环再处理
            isEscape = InStr(iBegin, sWord, m_sEscape)
            ' A flag directly preceded by the escape string is replaced by its placeholder without
            ' changing the state, so it stays inside the string, and the search resumes after it.
            ' Only the first escape in the word is compared, and a flag at position 1 is never
            ' treated as escaped.
            If Not isEscape = 0 And isEscape = pos - Len(m_sEscape) Then
                If flag = m_sQuotFlag1 Then
                    ' \' or \" 的情况
                    sWord = Replace(sWord, flag, Chr(1), 1, 1)
                Else
                    ' \' or \" 的情况
                    sWord = Replace(sWord, flag, Chr(2), 1, 1)
                End If
                TreatQuot = True
                TreatQuot(sWord, bLast, pos + 1)
                GoTo quit
            End If
        Else
        End If
    End If

    If Not pos = 0 Then
        TreatQuot = True
        If flag = m_sQuotFlag1 Then
            If m_iQuotState = 0 Then
                sWord = Replace(sWord, flag, m_sQuotRtfHead & Chr(1), 1, 1)
                m_iQuotState = 1
            Else
                sWord = Replace(sWord, flag, Chr(1) & m_sQuotRtfFoot, 1, 1)
                m_iQuotState = 0
            End If
        Else
            If m_iQuotState = 0 Then
                sWord = Replace(sWord, flag, m_sQuotRtfHead & Chr(2), 1, 1)
                m_iQuotState = 2
            Else
                sWord = Replace(sWord, flag, Chr(2) & m_sQuotRtfFoot, 1, 1)
                m_iQuotState = 0
            End If
        End If
        TreatQuot(sWord, bLast, pos)
    Else
        ' May be the word is in the center of the line, that is ,the state is reset by the fixlen(optimize paste)
        If bLast And (Not m_bMultiLine) And (Not m_iQuotState = 0) Then
            ' Reached on the line's last word while a string is still open and #CONTINUE_QUOTE is
            ' not y: the tail closes the string here and the state resets; with multi-line strings
            ' allowed, the state carries into the next line.
            sWord = sWord & m_sQuotRtfFoot
            m_iQuotState = 0
        End If
    End If
quit:

End Function

End Class
