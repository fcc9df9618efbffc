''' <summary>
''' Turns the raw argument array into print options: setCommandLine drops blank entries, then
''' f_パラメータ分割 looks up each option through f_パラメータ取得 and f_パラメータ有無, fills the m_astrCmdParm arrays
''' and raises the matching m_bIsParm flags. If the first argument holds no "/", every argument
''' becomes a file and the remaining options are skipped. The IsParm functions and up properties
''' only report what the last setCommandLine call left behind.
''' </summary>
Public Class clsCommandLine
	
	''' <summary>
	''' Entries are kept untrimmed and the list is never cleared, so a second setCommandLine call
	''' appends to the first call's arguments.
	''' </summary>
	Private m_aryCommandLine As New ArrayList
	''' <summary>
	''' Holds the files to print, either all arguments or the values after /p; otherwise it is one
	''' slot holding Nothing.
	''' </summary>
	Private m_astrCmdParmFile(0) As String
	''' <summary>
	''' One slot is shared by "/p -L" and /list; /list is parsed later, so it wins when both appear.
	''' </summary>
	Private m_astrCmdParmPrintList(0) As String
	Private m_astrCmdParmPrinter(0) As String
	''' <summary>
	''' Start and end page are kept as text; "0" marks a slot as unset.
	''' </summary>
	Private m_astrCmdParmPage(0) As String
	Private m_astrCmdParmPageName(0) As String
	Private m_astrCmdParmIniFile As String = ""
	Private m_astrCmdParmLogFile As String = ""
	
	Private m_bIsParm As Boolean = False
	Private m_bIsParmFile As Boolean = False
	Private m_bIsParmPrintFile As Boolean = False
	Private m_bIsParmPrintOpenList As Boolean = False
	Private m_bIsParmPrintList As Boolean = False
	Private m_bIsParmPrinter As Boolean = False
	Private m_bIsParmPage As Boolean = False
	Private m_bIsParmPageName As Boolean = False
	Private m_bIsParmPageIniFile As Boolean = False
	Private m_bIsParmPageLogFile As Boolean = False
	Private m_bIsParmNoMsg As Boolean = False
	
	Public Sub setCommandLine(ByVal pstrCommandLine() As String)
		Dim i As Integer
		
		If pstrCommandLine.Length <= 0 Then
			Exit Sub
		End If
		For i = 0 To pstrCommandLine.Length - 1
			If pstrCommandLine(i).Trim <> "" Then
				m_aryCommandLine.Add(pstrCommandLine(i))
			End If
		Next 
		f_パラメータ分割(m_aryCommandLine)
		
		' Only these seven flags count, so /ini, /log or /NoMsg alone leave IsParm False.
		If m_bIsParmFile Or m_bIsParmPrintFile Or m_bIsParmPrintList Or m_bIsParmPrintOpenList Or m_bIsParmPrinter Or m_bIsParmPage Or m_bIsParmPageName Then
			m_bIsParm = True
			Return 
		End If
		
	End Sub
	
	Public Function IsParm() As Boolean
		Return m_bIsParm
	End Function
	Public Function IsParmFile() As Boolean
		Return m_bIsParmFile
	End Function
	Public Function IsParmPrintFile() As Boolean
		Return m_bIsParmPrintFile
	End Function
	Public Function IsParmOpenList() As Boolean
		Return m_bIsParmPrintOpenList
	End Function
	Public Function IsParmPrintList() As Boolean
		Return m_bIsParmPrintList
	End Function
	Public Function IsParmPrinter() As Boolean
		Return m_bIsParmPrinter
	End Function
	Public Function IsParmPage() As Boolean
		Return m_bIsParmPage
	End Function
	Public Function IsParmPageName() As Boolean
		Return m_bIsParmPageName
	End Function
	Public Function IsParmPageIniFile() As Boolean
		Return m_bIsParmPageIniFile
	End Function
	Public Function IsParmNoMsg() As Boolean
		Return m_bIsParmNoMsg
	End Function
	Public Function IsParmPageLogFile() As Boolean
		Return m_bIsParmPageLogFile
	End Function
	
	Public ReadOnly Property upPrintList() As String()
		Get
			Return m_astrCmdParmPrintList
		End Get
	End Property
	Public ReadOnly Property upFile() As String()
		Get
			Return m_astrCmdParmFile
		End Get
	End Property
	Public ReadOnly Property upPrinter() As String
		Get
			Return m_astrCmdParmPrinter(0)
		End Get
	End Property
	Public ReadOnly Property upPageStart() As Integer
		Get
			' Falls back to 1 when the slot is 0, non-numeric or still Nothing, as it is when
			' /page parsing never ran.
			Dim iPage As Integer = 1
			Try
				iPage = Integer.Parse(m_astrCmdParmPage(0))
			Catch ex As Exception
			End Try
			If iPage = 0 Then
				iPage = 1
			End If
			Return iPage
		End Get
	End Property
	Public ReadOnly Property upPageEnd() As Integer
		Get
			' Before /page parsing the array has one slot, so index 1 throws inside the Try and
			' 999 is returned; "0" also maps to 999, so "/page 3 0" gives pages 3 to 999.
			Dim iPage As Integer = 999
			Try
				iPage = Integer.Parse(m_astrCmdParmPage(1))
			Catch ex As Exception
			End Try
			If iPage = 0 Then
				iPage = 999
			End If
			Return iPage
		End Get
	End Property
	Public ReadOnly Property upPageName() As String()
		Get
			Return m_astrCmdParmPageName
		End Get
	End Property
	Public ReadOnly Property upIniFile() As String
		Get
			Return m_astrCmdParmIniFile
		End Get
	End Property
	Public ReadOnly Property upLogFile() As String
		Get
			Return m_astrCmdParmLogFile
		End Get
	End Property
	
	''' <summary>
	''' Returns True only on the all-files path; other paths end with the default False, which
	''' setCommandLine ignores anyway.
	''' </summary>
	Public Function f_パラメータ分割(ByVal pstrCommandLine As ArrayList) As Boolean
		Dim i As Integer
		Dim aryRtn As New ArrayList
		
		' These are read before the all-files check, so /ini and /log are recorded even when the
		' first argument is a file.
		aryRtn = f_パラメータ取得(pstrCommandLine, "/ini")
		If aryRtn.Count > 0 Then
			m_astrCmdParmIniFile = Convert.ToString(aryRtn.Item(0))
			m_bIsParmPageIniFile = True
		End If
		
		aryRtn = f_パラメータ取得(pstrCommandLine, "/log")
		If aryRtn.Count > 0 Then
			m_astrCmdParmLogFile = Convert.ToString(aryRtn.Item(0))
			m_bIsParmPageLogFile = True
		End If
		
		
		If pstrCommandLine.Count > 0 Then
			' A "/" anywhere in the token counts, not just a leading one. On this path every token
			' is copied, option names included: "a.xls /ini x.ini" yields three files.
			If pstrCommandLine.Item(0).Trim.IndexOf("/") < 0 Then
				ReDim m_astrCmdParmFile(pstrCommandLine.Count - 1)
				For i = 0 To pstrCommandLine.Count - 1
					m_astrCmdParmFile(i) = Convert.ToString(pstrCommandLine.Item(i))
				Next 
				m_bIsParmFile = True
				f_パラメータ分割 = True
				Exit Function
			End If
		End If
		
		ReDim m_astrCmdParmPrintList(0)
		' Matching is whole-token, so "/p" never matches /printer or /page. A first value of "-L"
		' in any case makes the next value the print list instead of files.
		aryRtn = f_パラメータ取得(pstrCommandLine, "/p")
		If aryRtn.Count > 0 Then
			If Convert.ToString(aryRtn.Item(0)).ToUpper.Equals("-L") Then
				m_astrCmdParmPrintList(0) = Convert.ToString(aryRtn.Item(1))
				m_bIsParmPrintList = True
			Else
				ReDim m_astrCmdParmFile(aryRtn.Count - 1)
				For i = 0 To aryRtn.Count - 1
					m_astrCmdParmFile(i) = Convert.ToString(aryRtn.Item(i))
				Next 
				m_bIsParmPrintFile = True
			End If
		End If
		
		aryRtn = f_パラメータ取得(pstrCommandLine, "/list")
		If aryRtn.Count > 0 Then
			m_astrCmdParmPrintList(0) = Convert.ToString(aryRtn.Item(0))
			m_bIsParmPrintOpenList = True
		End If
		
		ReDim m_astrCmdParmPrinter(0)
		aryRtn = f_パラメータ取得(pstrCommandLine, "/printer")
		If aryRtn.Count > 0 Then
			m_astrCmdParmPrinter(0) = Convert.ToString(aryRtn.Item(0))
			m_bIsParmPrinter = True
		End If
		
		ReDim m_astrCmdParmPage(1)
		m_astrCmdParmPage(0) = "0"
		m_astrCmdParmPage(1) = "0"
		aryRtn = f_パラメータ取得(pstrCommandLine, "/page")
		If aryRtn.Count > 0 Then
			m_astrCmdParmPage(0) = Convert.ToString(aryRtn.Item(0))
			If aryRtn.Count > 1 Then
				m_astrCmdParmPage(1) = Convert.ToString(aryRtn.Item(1))
			Else
				m_astrCmdParmPage(1) = m_astrCmdParmPage(0)
			End If
			Try
				Integer.Parse(m_astrCmdParmPage(0))
				Integer.Parse(m_astrCmdParmPage(1))
				' A reversed range collapses to the start page, so "/page 5 3" gives 5 to 5. An
				' end of 0 stays, because 0 means open-ended; a single value such as "/page 4"
				' already gives 4 to 4.
				If Integer.Parse(m_astrCmdParmPage(0)) > Integer.Parse(m_astrCmdParmPage(1)) And Integer.Parse(m_astrCmdParmPage(1)) > 0 Then
					m_astrCmdParmPage(1) = m_astrCmdParmPage(0)
				End If
				m_bIsParmPage = True
			Catch ex As Exception
				' Non-numeric input resets both slots to unset and leaves IsParmPage False.
				clsLib.ErrMsg("/pageパラメータが正しくありません。パラメータを無視します。", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground, Nothing)
				m_astrCmdParmPage(0) = "0"
				m_astrCmdParmPage(1) = "0"
			End Try
		End If
		
		ReDim m_astrCmdParmPageName(0)
		aryRtn = f_パラメータ取得(pstrCommandLine, "/pagename")
		If aryRtn.Count > 0 Then
			ReDim m_astrCmdParmPageName(aryRtn.Count - 1)
			For i = 0 To aryRtn.Count - 1
				m_astrCmdParmPageName(i) = Convert.ToString(aryRtn.Item(i))
			Next 
			m_bIsParmPageName = True
		End If
		
		m_bIsParmNoMsg = False
		' Not x = False means x is True, so /NoMsg counts only when /p gave files or a -L list;
		' any other command line leaves it False.
		If Not m_bIsParmPrintFile = False Or Not m_bIsParmPrintList = False Then
			If f_パラメータ有無(pstrCommandLine, "/NoMsg") Then
				m_bIsParmNoMsg = True
			End If
			Exit Function
		End If

	End Function
	
	''' <summary>
	''' Finds the first token equal to pstrOpt, trimmed and case-insensitive, and collects the
	''' following tokens until one contains "/". Repeats of the option are ignored, and a missing
	''' option or one without values gives an empty list. With "/p", {"/p","a.doc","/printer","X"}
	''' gives {"a.doc"}.
	''' </summary>
	Public Function f_パラメータ取得(ByVal pstrCommandLine As ArrayList, ByVal pstrOpt As String) As ArrayList
		Dim i, j As Integer
		Dim aryRtn As New ArrayList
		
		For i = 0 To pstrCommandLine.Count - 1
			If pstrCommandLine.Item(i).Trim.ToUpper.Equals(pstrOpt.Trim.ToUpper) Then
				For j = i + 1 To pstrCommandLine.Count - 1
					If pstrCommandLine.Item(j).Trim.IndexOf("/") >= 0 Then
						Exit For
					End If
					aryRtn.Add(pstrCommandLine.Item(j))
				Next 
				Exit For
			End If
		Next 
		f_パラメータ取得 = aryRtn
	End Function
	
	''' <summary>
	''' Uses the same trimmed, case-insensitive whole-token test, but reports only presence.
	''' </summary>
	Public Function f_パラメータ有無(ByVal pstrCommandLine As ArrayList, ByVal pstrOpt As String) As Boolean
		Dim i As Integer
		
		For i = 0 To pstrCommandLine.Count - 1
			If pstrCommandLine.Item(i).Trim.ToUpper.Equals(pstrOpt.Trim.ToUpper) Then
				Return True
			End If
		Next 
		Return False
	End Function
	
End Class
