' Looks up a Windows printer's driver name and port through the winspool spooler API. Setting
' upPrinterName calls GetPrinterInfo, which opens a printer handle, asks GetPrinter at level 2 for
' the needed buffer size, allocates unmanaged memory, fills it and marshals it into
' PRINTER_INFO_2. The handle and buffer are released in a Finally block. setPrinterInfo then keeps
' only the trimmed driver name as the device and the port without colons. upDevice and upPort hold
' values only after upPrinterName has been set.
Imports System.Runtime.InteropServices
Public Class clsPrinterInfo

#Region "宣言"

    Private m_strPrinterName As String
    'デバイス
    Private m_strDevice As String
    'ポート
    Private m_strPort As String

#End Region

#Region "API宣言"

    ''' <summary>
    ''' 取得したプリンタのアクセスや管理を行うためのハンドルを取得します。
    ''' </summary>
    ''' <param name="pPrinterName">プリンター名</param>
    ''' <param name="hPrinter">取得したプリンターのハンドル(出力)</param>
    ''' <remarks>
    ''' 独自のWin32APIの操作を行う場合は終了時に
    ''' 必ずClosePrinter関数でプリンタを開放して下さい。
    ''' </remarks>
    <DllImport("winspool.drv", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function OpenPrinter(ByVal pPrinterName As String, _
                                        ByRef hPrinter As IntPtr, _
                                        ByVal pDefault As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' OpenPrinter関数で取得したプリンターのハンドルを解放します。
    ''' </summary>
    ''' <param name="hPrinter">解放するプリンターのハンドル</param>
    ''' <remarks>
    ''' 一度CloseしたプリンターのハンドルはCloseしないで下さい。
    ''' </remarks>
    <DllImport("winspool.drv", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' プリンタの設定情報を取得します。
    ''' </summary>
    ''' <param name="hPrinter">プリンタのハンドル</param>
    ''' <param name="dwLevel">構造体のバージョン</param>
    ''' <param name="pPrinter">取得する情報(出力)</param>
    <DllImport("winspool.drv", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function GetPrinter(ByVal hPrinter As IntPtr, _
                                       ByVal dwLevel As Integer, _
                                       ByVal pPrinter As IntPtr, _
                                       ByVal cbBuf As Integer, _
                                       ByRef pcbNeeded As Integer) As Boolean
    End Function

#End Region

#Region "PROPERTY"

    Public Property upPrinterName() As String
        Get
            Return m_strPrinterName
        End Get
        Set(ByVal Value As String)
            m_strPrinterName = Value
            ' The name is stored before the lookup, so if the lookup throws, upPrinterName returns
            ' the new name while upDevice and upPort keep their earlier values.
            Call setPrinterInfo(m_strPrinterName)
        End Set
    End Property

    Public ReadOnly Property upDevice() As String
        Get
            ' Stays Nothing until upPrinterName has been set successfully at least once.
            Return m_strDevice
        End Get
    End Property

    Public ReadOnly Property upPort() As String
        Get
            Return m_strPort
        End Get
    End Property

#End Region

#Region "処理"

    ''' <summary>
    ''' プリンタ名からデバイスとポートを設定します。
    ''' </summary>
    Private Sub setPrinterInfo(ByVal pstrPrinterName As String)
        Dim lobjPrinterInfo As PRINTER_INFO_2

        ' The device is the driver name, not the printer name. Every colon is removed from the
        ' port, so "LPT1:" becomes "LPT1".
        lobjPrinterInfo = GetPrinterInfo(pstrPrinterName)
        'デバイス
        m_strDevice = Trim(lobjPrinterInfo.pDriverName)
        'ポート
        m_strPort = Trim(Replace(lobjPrinterInfo.pPortName, ":", ""))
    End Sub


    ''' <summary>
    ''' プリンタの設定情報を取得する.
    ''' </summary>
    ''' <param name="printerName">
    ''' 設定を取得するプリンタ名を指定する.
    ''' </param>
    ''' <returns>
    ''' 設定情報が格納されたPRINTER_INFO_2構造体.
    ''' </returns>
    Public Shared Function GetPrinterInfo(ByVal printerName As String) As PRINTER_INFO_2


        ' プリンタハンドルの初期化
        Dim hPrinter As IntPtr = 0

        ' プリンタハンドルの取得
        If Not OpenPrinter(printerName, hPrinter, IntPtr.Zero) Then
            ' Win32APIの失敗(0)が返された場合はエラーが発生したとみなし, 
            ' Win32Exception例外を発生させる.
            Throw New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error())
        End If


        ' Starts at Zero so that the Finally block has a defined value if an exception occurs
        ' before the buffer is allocated.
        Dim pBuffer As IntPtr = IntPtr.Zero
        ' The Try begins only after OpenPrinter has succeeded, so ClosePrinter runs only on a
        ' handle that was actually opened. It also runs after the Return below.
        Try
            ' プリンタの設定情報を格納するためのメモリ量を求める
            Dim nBufferSize As Integer = 0
            ' Sizing call with a null buffer and zero size. Its Boolean result is ignored, because
            ' the only purpose is to have nBufferSize filled with the required byte count.
            GetPrinter(hPrinter, 2, IntPtr.Zero, 0, nBufferSize)
            ' nBufferSizeにはゼロより大きな値が必要なので,
            ' これがゼロ以下の場合は例外をスロー
            If nBufferSize <= 0 Then
                Throw New Exception("失敗しました。")
            End If
            ' 必要メモリ量が分かったのでメモリを確保
            pBuffer = Marshal.AllocHGlobal(nBufferSize)
            ' 設定を取得する. 取得する設定の種類は第2引数で指定する. PRINTER_INFO_2の場合は2を指定する.
            Dim nNeededSize As Integer
            ' The strings in the level-2 data point into this same buffer. PtrToStructure must
            ' therefore copy them into managed strings before the Finally block frees pBuffer.
            If Not GetPrinter(hPrinter, 2, pBuffer, nBufferSize, nNeededSize) Then
                ' 失敗していればWin32Exception発生
                Throw New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error())
            End If

            ' 取得した設定情報をPRINTER_INFO_2構造体に変換
            Return CType(Marshal.PtrToStructure(pBuffer, GetType(PRINTER_INFO_2)), PRINTER_INFO_2)

        Finally
            ' 後始末
            ClosePrinter(hPrinter)
            Marshal.FreeHGlobal(pBuffer)
        End Try

    End Function

#End Region

#Region "プリンタ情報用構造体"

    ''' <summary>
    ''' INFO型2
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
    Structure PRINTER_INFO_2

        ''' <summary>
        ''' Field order, types and CharSet.Auto must match the Win32 PRINTER_INFO_2 layout and the
        ''' CharSet of GetPrinter. Reordering or retyping any field shifts every later offset.
        ''' </summary>
        Dim pServerName As String
        Dim pPrinterName As String
        Dim pShareName As String
        Dim pPortName As String
        Dim pDriverName As String
        Dim pComment As String
        Dim pLocation As String
        ''' <summary>
        ''' Kept as raw pointers. They point into the buffer that GetPrinterInfo frees before
        ''' returning, so callers cannot dereference them.
        ''' </summary>
        Dim pDevMode As IntPtr
        Dim pSepFile As String
        Dim pPrintProcessor As String
        Dim pDatatype As String
        Dim pParameters As String
        Dim pSecurityDescriptor As IntPtr
        Dim Attributes As Integer
        Dim Priority As Integer
        Dim DefaultPriority As Integer
        Dim StartTime As Integer
        Dim UntilTime As Integer
        Dim Status As Integer
        Dim cJobs As Integer
        Dim AveragePPM As Integer

    End Structure

#End Region

End Class
