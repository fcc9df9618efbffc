''' <summary>
''' Keeps the program's INI settings in memory as one nested object per section, all pointed at the
''' path held in gstrIniFileName. Construction, or a new upINIFileName value, runs createINI, which
''' builds every section object and calls Load; sections that define keys read them through
''' clsLib.GetIni into their properties. Each section stores values uppercased in the hashtable of
''' clsBaseINI, and property getters swap unrecognized values for defaults, so callers and Write,
''' which saves through clsLib.WriteIni, both see normalized values. Edits reach the file only when
''' Write is called.
''' </summary>
Public Class clsINI
	
#Region "INIファイル定義"
	''' <summary>
	''' createINI replaces all of these objects, so a reference kept across a upINIFileName change
	''' still holds the old file's values.
	''' </summary>
	Public 全体 As clsINI.cls全体		' 全体
	Public EXCEL As clsINI.clsOFFICE_EXCEL
	Public WORD As clsINI.clsOFFICE_WORD
	Public POWERPOINT As clsINI.clsOFFICE_POWERPOINT
	Public VISIO As clsINI.clsOFFICE_VISIO
	Public Acrobat As clsINI.clsPDF_ACROBAT
	Public AcrobatReader As clsINI.clsPDF_READER
	Public Other As clsINI.clsOTHER
	Public Log As clsINI.clsLog
	Public OTHER_SETTING As clsINI.clsOTHER_SETTING
#End Region
	
	Private Const C_INI_FILE_NAME As String = "AllPrint.ini"
	
	Public Property upINIFileName() As String
		Get
			upINIFileName = gstrIniFileName
		End Get
		Set(ByVal Value As String)
			' The path lives in gstrIniFileName rather than in this object, so clsINI instances
			' built later use it too; the rebuild drops edits not yet written.
			gstrIniFileName = Value
			createINI()
		End Set
	End Property
	
	Public Sub New()
		' A path already in gstrIniFileName is kept; only an empty one gets the default beside the
		' executing assembly.
		If gstrIniFileName = "" Then
			Dim FileInfo As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
			' FileInfo.DirectoryName has no trailing separator, so "\" is added before the file
			' name.
			gstrIniFileName = FileInfo.DirectoryName & "\" & C_INI_FILE_NAME
		End If
		
		createINI()
	End Sub
	
	''' <summary>
	''' Each section object copies the path into its own FileName at construction, then Load fills
	''' them all from that file.
	''' </summary>
	Private Sub createINI()
		全体 = New clsINI.cls全体(gstrIniFileName)
		EXCEL = New clsINI.clsOFFICE_EXCEL(gstrIniFileName)
		WORD = New clsINI.clsOFFICE_WORD(gstrIniFileName)
		POWERPOINT = New clsINI.clsOFFICE_POWERPOINT(gstrIniFileName)
		VISIO = New clsINI.clsOFFICE_VISIO(gstrIniFileName)
		Acrobat = New clsINI.clsPDF_ACROBAT(gstrIniFileName)
		AcrobatReader = New clsINI.clsPDF_READER(gstrIniFileName)
		Other = New clsINI.clsOTHER(gstrIniFileName)
		Log = New clsINI.clsLog(gstrIniFileName)
		OTHER_SETTING = New clsINI.clsOTHER_SETTING(gstrIniFileName)
		
		' INI情報設定
		Me.Load()
	End Sub
	
	' INI情報読み込み
	Public Sub Load()
		
		全体.Load()
		EXCEL.Load()
		WORD.Load()
		POWERPOINT.Load()
		VISIO.Load()
		Acrobat.Load()
		AcrobatReader.Load()
		Other.Load()
		Log.Load()
		OTHER_SETTING.Load()
	End Sub
	
	' INI情報書き込み
	Public Sub Write()
		
		全体.Write()
		' Saves what the getters return, so a missing or unrecognized entry is written out as its
		' default; for example, an empty 部数印刷 is saved as ALL.
		EXCEL.Write()
		WORD.Write()
		POWERPOINT.Write()
		VISIO.Write()
		Acrobat.Write()
		AcrobatReader.Write()
		Other.Write()
		Log.Write()
		OTHER_SETTING.Write()
		
	End Sub
	
	''' <summary>
	''' Represents one INI section: its file path and section name, plus a private hashtable that
	''' derived classes fill and read only through setValue and getValue.
	''' </summary>
	Public MustInherit Class clsBaseINI
		' セクション
		Public m_strIniFileName As String
		Public m_strSection As String
		Private m_htValue As New Hashtable
		
		' INI情報読み込み
		Public MustOverride Sub Load()
		' INI情報書き込み
		Public MustOverride Sub Write()
		
		' コンストラクタ
		Public Sub New(ByVal p_strIniFileName As String, ByVal p_strSection As String)
			Me.FileName = p_strIniFileName
			Me.Section = p_strSection
		End Sub
		
		Public Property FileName() As String
			Get
				FileName = m_strIniFileName
			End Get
			Set(ByVal Value As String)
				m_strIniFileName = Value
			End Set
		End Property
		
		Public Property Section() As String
			Get
				Section = m_strSection
			End Get
			Set(ByVal Value As String)
				m_strSection = Value
			End Set
		End Property
		
		' パラメータ設定
		Public Sub setValue(ByVal p_strKey As String, ByVal p_strValue As String)
			If m_htValue.ContainsKey(p_strKey) Then
				' Values are uppercased on the way in, free text such as ファイル名 and 拡張子フィルタ
				' included, and Write saves them back in that form.
				m_htValue(p_strKey) = p_strValue.ToUpper
			Else
				m_htValue.Add(p_strKey, p_strValue.ToUpper)
			End If
		End Sub
		' パラメータ取得
		Public Function getValue(ByVal p_strKey As String) As String
			' A key never set gives "" instead of failing; getters with a default then map "" to
			' it.
			If m_htValue.ContainsKey(p_strKey) Then
				Return m_htValue.Item(p_strKey).ToUpper
			End If
			Return ""
		End Function
		
		' 定義ファイルから値を抽出
		Public Function GetIni(ByVal lpSection As String, ByVal lpEntry As String, ByVal pstrIniFileName As String) As String
			' Derived Load and Write pass their own Section and FileName to these wrappers.
			Return clsLib.GetIni(lpSection, lpEntry, pstrIniFileName)
		End Function
		Public Sub WriteIni(ByVal psSection As String, ByVal lpEntry As String, ByVal psMsg As String, ByVal pstrIniFileName As String)
			clsLib.WriteIni(psSection, lpEntry, psMsg, pstrIniFileName)
		End Sub
		
	End Class
	
#Region "全体"
	Public Class cls全体
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "全体"
		
		' スプラッシュフォーム起動[OPEN:起動]
		Public Property upスプラッシュフォーム起動() As String
			Get
				' Only OPEN is kept; "" from a missing key, or any other value, reads as NONE.
				' Since values are uppercased, "open" in the file also matches.
				Dim strPara As String = Me.getValue("スプラッシュフォーム起動")
				If strPara <> "OPEN" Then
					strPara = "NONE"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("スプラッシュフォーム起動", Value)
			End Set
		End Property
		
		' 文書リスト保持[SAVE:保持する]
		Public Property up文書リスト保持() As String
			Get
				' The default is inverted here: only NONE disables, so a missing key gives SAVE.
				Dim strPara As String = Me.getValue("文書リスト保持")
				If strPara <> "NONE" Then
					strPara = "SAVE"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("文書リスト保持", Value)
			End Set
		End Property
		
		' 印刷不可メッセージ警告出力[WARNING:する]
		Public Property up印刷不可メッセージ警告出力() As String
			Get
				' Only WARNING is kept; anything else is NONE.
				Dim strPara As String = Me.getValue("印刷不可メッセージ警告出力")
				If strPara <> "WARNING" Then
					strPara = "NONE"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("印刷不可メッセージ警告出力", Value)
			End Set
		End Property
		
		' 同一ファイルのリスト登録[YES:する,NO:しない]
		Public Property up同一ファイルのリスト登録() As String
			Get
				' Only YES is kept; anything else, a missing key included, is NO.
				Dim strPara As String = Me.getValue("同一ファイルのリスト登録")
				If strPara <> "YES" Then
					strPara = "NO"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("同一ファイルのリスト登録", Value)
			End Set
		End Property
		
		' 部数印刷[ALL:全ページ,DOC:文書を繰り返す]
		Public Property up部数印刷() As String
			Get
				' Only DOC is kept; anything else is ALL.
				Dim strPara As String = Me.getValue("部数印刷")
				If strPara <> "DOC" Then
					strPara = "ALL"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("部数印刷", Value)
			End Set
		End Property
		
		' 一括印刷時の確認[YES:する,NO:しない]
		Public Property up一括印刷時の確認メッセージ() As String
			Get
				' Defaults to NO unless the entry is YES.
				Dim strPara As String = Me.getValue("一括印刷時の確認メッセージ")
				If strPara <> "YES" Then
					strPara = "NO"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("一括印刷時の確認メッセージ", Value)
			End Set
		End Property
		
		' 文書毎の確認ダイアログ表示[YES:する,NO:しない]
		Public Property up文書毎の確認ダイアログ表示() As String
			Get
				' The default is inverted here: only NO disables, so a missing key gives YES.
				Dim strPara As String = Me.getValue("文書毎の確認ダイアログ表示")
				If strPara <> "NO" Then
					strPara = "YES"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("文書毎の確認ダイアログ表示", Value)
			End Set
		End Property
		
		Public Property up拡張子フィルタ() As String
			Get
				' Not normalized: returns the uppercased stored text, or "" when absent.
				Dim strPara As String = Me.getValue("拡張子フィルタ")
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("拡張子フィルタ", Value)
			End Set
		End Property
		
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			' Each GetIni result goes through its property setter, so it is uppercased before
			' being stored.
			upスプラッシュフォーム起動 = GetIni(Section, "スプラッシュフォーム起動", FileName)
			up文書リスト保持 = GetIni(Section, "文書リスト保持", FileName)
			up印刷不可メッセージ警告出力 = GetIni(Section, "印刷不可メッセージ警告出力", FileName)
			up同一ファイルのリスト登録 = GetIni(Section, "同一ファイルのリスト登録", FileName)
			up部数印刷 = GetIni(Section, "部数印刷", FileName)
			up一括印刷時の確認メッセージ = GetIni(Section, "一括印刷時の確認メッセージ", FileName)
			up文書毎の確認ダイアログ表示 = GetIni(Section, "文書毎の確認ダイアログ表示", FileName)
			up拡張子フィルタ = GetIni(Section, "拡張子フィルタ", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			' Writes the normalized getter values, so an invalid entry is replaced by its default
			' in the file.
			WriteIni(Section, "スプラッシュフォーム起動", upスプラッシュフォーム起動, FileName)
			WriteIni(Section, "文書リスト保持", up文書リスト保持, FileName)
			WriteIni(Section, "印刷不可メッセージ警告出力", up印刷不可メッセージ警告出力, FileName)
			WriteIni(Section, "同一ファイルのリスト登録", up同一ファイルのリスト登録, FileName)
			WriteIni(Section, "部数印刷", up部数印刷, FileName)
			WriteIni(Section, "一括印刷時の確認メッセージ", up一括印刷時の確認メッセージ, FileName)
			WriteIni(Section, "文書毎の確認ダイアログ表示", up文書毎の確認ダイアログ表示, FileName)
			WriteIni(Section, "拡張子フィルタ", up拡張子フィルタ, FileName)
		End Sub
		
	End Class
#End Region
	
	
#Region "OFFICE_EXCEL"
	Public Class clsOFFICE_EXCEL
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "EXCEL"
		
		' 印刷シート
		Public Property up印刷シート() As String
			Get
				Dim strPara As String = Me.getValue("印刷シート")
				' Only ACTIVESHEET is kept; anything else means ALL.
				If strPara <> "ACTIVESHEET" Then
					strPara = "ALL"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("印刷シート", Value)
			End Set
		End Property
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			up印刷シート = GetIni(Section, "印刷シート", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			WriteIni(Section, "印刷シート", up印刷シート, FileName)
		End Sub
	End Class
#End Region
	
#Region "OFFICE_WORD"
	''' <summary>
	''' Defines no keys; Load and Write are empty, so the WORD section is neither read nor written.
	''' </summary>
	Public Class clsOFFICE_WORD
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "WORD"
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
		End Sub
	End Class
#End Region
	
#Region "OFFICE_POWERPOINT"
	''' <summary>
	''' Follows the same empty pattern as clsOFFICE_WORD, for the POWERPOINT section.
	''' </summary>
	Public Class clsOFFICE_POWERPOINT
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "POWERPOINT"
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
		End Sub
	End Class
#End Region
	
#Region "OFFICE_VISIO"
	''' <summary>
	''' Follows the same empty pattern as clsOFFICE_WORD, for the VISIO section.
	''' </summary>
	Public Class clsOFFICE_VISIO
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "VISIO"
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
		End Sub
	End Class
#End Region
	
#Region "PDF_ACROBAT"
	''' <summary>
	''' Follows the same empty pattern as clsOFFICE_WORD, for the Acrobat section.
	''' </summary>
	Public Class clsPDF_ACROBAT
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "Acrobat"
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
		End Sub
	End Class
#End Region
	
#Region "PDF_READER"
	Public Class clsPDF_READER
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "AcrobatReader"
		
		Public Property up印刷後待ち時間() As String
			Get
				Dim strPara As String = Me.getValue("印刷後待ち時間")
				' Any text Integer.Parse accepts is returned unchanged, negative numbers and
				' surrounding spaces included; otherwise the Integer 5 becomes the string "5".
				Try
					Integer.Parse(strPara)
				Catch ex As Exception
					strPara = 5
				End Try
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("印刷後待ち時間", Value)
			End Set
		End Property
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			' Stored as text; the numeric check happens only when the getter runs.
			up印刷後待ち時間 = GetIni(Section, "印刷後待ち時間", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			WriteIni(Section, "印刷後待ち時間", up印刷後待ち時間, FileName)
		End Sub
	End Class
#End Region
	
#Region "OTHER_SOFT"
	Public Class clsOTHER
		Inherits clsBaseINI
		Private Const C_SEC_NAME As String = "OTHER"
		
		Public Property up印刷後待ち時間() As String
			Get
				Dim strPara As String = Me.getValue("印刷後待ち時間")
				Try
					' Same check as in the AcrobatReader section, but with 2 as the fallback.
					Integer.Parse(strPara)
				Catch ex As Exception
					strPara = 2
				End Try
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("印刷後待ち時間", Value)
			End Set
		End Property
		
		Public Property up印刷後待ちAPP() As String
			Get
				' Returned as stored, uppercased, or "" when absent.
				Dim strPara As String = Me.getValue("印刷後待ちAPP")
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("印刷後待ちAPP", Value)
			End Set
		End Property
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			up印刷後待ち時間 = GetIni(Section, "印刷後待ち時間", FileName)
			up印刷後待ちAPP = GetIni(Section, "印刷後待ちAPP", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			WriteIni(Section, "印刷後待ち時間", up印刷後待ち時間, FileName)
			WriteIni(Section, "印刷後待ちAPP", up印刷後待ちAPP, FileName)
		End Sub
	End Class
#End Region
	
#Region "OTHER_SETTING"
	Public Class clsOTHER_SETTING
		Inherits clsBaseINI
		
		Private Const C_SEC_NAME As String = "OTHER_SETTING"
		
		Public Property up次の文書印刷までの待ち時間() As String
			Get
				Dim strPara As String = Me.getValue("次の文書印刷までの待ち時間")
				Try
					' Falls back to 100 when the stored text does not parse, for example when the
					' key is missing.
					Integer.Parse(strPara)
				Catch ex As Exception
					strPara = 100
				End Try
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("次の文書印刷までの待ち時間", Value)
			End Set
		End Property
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			up次の文書印刷までの待ち時間 = GetIni(Section, "次の文書印刷までの待ち時間", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			WriteIni(Section, "次の文書印刷までの待ち時間", up次の文書印刷までの待ち時間, FileName)
		End Sub
	End Class
#End Region
	
#Region "Log"
	Public Class clsLog
		Inherits clsBaseINI
		
		Private Const C_SEC_NAME As String = "LOG"
		
		' ログファイル名
		Public Property upファイル名() As String
			Get
				' Not normalized: returns the uppercased stored text, or "" when absent.
				Dim strPara As String = Me.getValue("ファイル名")
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("ファイル名", Value)
			End Set
		End Property
		
		' 印刷ログ[YES:出力,NO:出力しない]
		Public Property up出力有無_印刷ログ() As String
			Get
				Dim strPara As String = Me.getValue("出力有無_印刷ログ")
				' Only YES enables; missing or other values give NO.
				If strPara <> "YES" Then
					strPara = "NO"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("出力有無_印刷ログ", Value)
			End Set
		End Property
		
		' エラーログ[YES:出力,NO:出力しない]
		Public Property up出力有無_エラーログ() As String
			Get
				Dim strPara As String = Me.getValue("出力有無_エラーログ")
				' Same YES-or-NO rule as the print log flag.
				If strPara <> "YES" Then
					strPara = "NO"
				End If
				Return strPara
			End Get
			Set(ByVal Value As String)
				Me.setValue("出力有無_エラーログ", Value)
			End Set
		End Property
		
		' INI情報設定
		Public Sub New(ByVal strIniFileName As String)
			MyBase.New(strIniFileName, C_SEC_NAME)
		End Sub
		
		' INIから読み込み処理
		Overrides Sub Load()
			upファイル名 = GetIni(Section, "ファイル名", FileName)
			up出力有無_印刷ログ = GetIni(Section, "出力有無_印刷ログ", FileName)
			up出力有無_エラーログ = GetIni(Section, "出力有無_エラーログ", FileName)
		End Sub
		
		' INIへの書込み処理
		Overrides Sub Write()
			WriteIni(Section, "ファイル名", upファイル名, FileName)
			WriteIni(Section, "出力有無_印刷ログ", up出力有無_印刷ログ, FileName)
			WriteIni(Section, "出力有無_エラーログ", up出力有無_エラーログ, FileName)
		End Sub
		
	End Class
#End Region
	
End Class
