' Declares the state of the main Windows Forms window: control references bound with WithEvents,
' flags and counters, arrays of controls, a web client, a stopwatch and a native millisecond timer
' import. The class inherits Form, carries the designer-generated attribute and is hidden from
' COM. No field here has an initializer, so each starts at its type's default (Nothing, False or
' 0). Code that reads an array, object or control before assigning it must therefore test for
' Nothing first. Public fields can be read and written from outside the form; the rest stay inside
' the class.
Imports WelvoVik.MCommon
Imports WelvoVik.MConfig			' 2015/01/22 追加
Imports WelvoVik.TTabPageManager
Imports WelvoVik.TConfig			' //#### 2015/01/26 Win7/XP環境での分岐
Imports C1.Win.C1FlexGrid
Imports System.Runtime.InteropServices		' 2016/11/08
Imports System.Net                          ' 2019/02/19追加 Web Download
Imports System.IO.Compression               ' 2019/03/25 Unzip追加

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<ComVisible(False)>
Partial Public Class TMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Designer-generated forms use this container to track non-visual components so that they can
    ''' be disposed together with the form. It is Nothing until such a component is created.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses. Assigning
    ''' a different control to the field moves those handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents lblImage01 As System.Windows.Forms.Label
    Friend WithEvents pnlImageX01 As System.Windows.Forms.Panel
    Friend WithEvents pbxImageX01 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSystem As System.Windows.Forms.Button
    Friend WithEvents pgbError As System.Windows.Forms.ProgressBar
    Friend WithEvents btnCancelError As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY02 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY01 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY08 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY07 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY06 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY05 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY04 As System.Windows.Forms.Button
    Friend WithEvents btnSaveImageY03 As System.Windows.Forms.Button
    Friend WithEvents tbxUnlockPassword As System.Windows.Forms.TextBox
    Friend WithEvents btnUnlockPassword As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlSplicer As System.Windows.Forms.Panel
    Friend WithEvents pnlValbevikDC As System.Windows.Forms.Panel
    Friend WithEvents lblOpenData As System.Windows.Forms.Label
    Friend WithEvents pbxHelpEng As System.Windows.Forms.PictureBox
    Friend WithEvents lblStartVideo As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents pbxHelpJpn As System.Windows.Forms.PictureBox
    Friend WithEvents lblOpenDataTitle As System.Windows.Forms.Label
    Friend WithEvents pgbFileOpen As System.Windows.Forms.ProgressBar
    Friend WithEvents lblVersionHeader As System.Windows.Forms.Label
    Friend WithEvents lblSizeValue As System.Windows.Forms.Label
    Friend WithEvents lblDateValue As System.Windows.Forms.Label
    Friend WithEvents lblVersionValue As System.Windows.Forms.Label
    Friend WithEvents lblSizeHeader As System.Windows.Forms.Label
    Friend WithEvents lblDateHeader As System.Windows.Forms.Label
    Friend WithEvents lblVersionNoD As System.Windows.Forms.Label
    Friend WithEvents lblVersionNoF As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button

    ''' <summary>
    ''' From here on the fields hold form state rather than designer controls. None of them is set
    ''' where it is declared, so strings and arrays start as Nothing, not as empty values.
    ''' </summary>
    Private mcMotFileURL As String
    Private mcUpdateInformation As String
    Private mKeyCode As String
    ''' <summary>
    ''' This field, like mDevelopmentVersion and mModelCode, is typed Object, so it can hold a value
    ''' of any type. Reading members from it needs either a cast or late binding resolved at run
    ''' time.
    ''' </summary>
    Private mSplicerVersion As Object
    Private mDevelopmentVersion As Object
    Private mGetUpdateInformation As Boolean
    Private mModelCode As Object
    Private _tabPageManagerM As TTabPageManager
    Private _tabPageManagerS As TTabPageManager
    Private _tabPageError As TTabPageManager
    ''' <summary>
    ''' These three Integer arrays are Nothing until they are allocated. Indexing any of them before
    ''' then throws a NullReferenceException.
    ''' </summary>
    Private mTabManageM As Integer()
    Private mTabManageS As Integer()
    Private mTabError As Integer()
    Private mSpliceModel As Integer
    Private mUpdateMode As Boolean
    Private mUpdateCheck As Boolean
    Private mDataSpliceModel As Integer
    Private mSerialNo As String
    ''' <summary>
    ''' This field and mDownloadAndUpdate are Public, so other classes can change them directly.
    ''' Both start at 0.
    ''' </summary>
    Public mErrorInformation As Integer
    Public mDownloadAndUpdate As Integer
    Private mOldFirmwaeVersion As String
    Private mNewFirmwaeVersion As String
    Private mWindowTitle As String
    Private mModelName As String()
    Private mpbxBitmap As PictureBox()
    Private mBitmapIndex As Integer
    Private mInputError As Boolean
    Private mForeColor As Color

    ''' <summary>
    ''' These Public fields of module-defined types stay Nothing until assigned, if they are
    ''' reference types. Other classes can read or replace them through the form instance.
    ''' </summary>
    Public mMSU As TstrUtilityData
    Public mMSF As TstrFluidData
    Public mMSP As TstrSecretData
    Public mMSE As TstrEccMap
    Public mMSC As TstrIcData
    Public mMSS As TstrSplicerMode
    Public mMSH As TstrHeaterMode
    Public mMSM As TstrMemory
    Public mMSG As TMessage
    Private mGetConfig As Boolean
    Private mImagesPath As String		' 2015/11/05 
    Private ShowConnectForm As Boolean		' 2016/07/14 /////////////////////////////////
    Private ShowUpgradeForm As Boolean		' 2016/07/14 /////////////////////////////////
    Private MotFileOK As Boolean		' 2016/07/14 /////////////////////////////////
    Private UsbDriveOK As Boolean		' 2016/07/14 /////////////////////////////////
    Private mNowVersion As Integer		' 2016/07/09 追加
    Private mVersionNo As String		' 2016/07/09 追加
    Private mLocate As Integer		' 2016/07/12 追加
    Private mMeVersion As String		' 2016/07/15 追加
    Private mResetUpdate As Boolean		' 2016/10/24 追加
    Private mUpdateSplicer As Boolean		' 2016/10/24 追加
    Private mUpdateFSMDC As Boolean		' 2016/10/24 追加
    Private mShowUpdDialog As Boolean		' 2016/10/31 追加
    Private mWaitUpdDialog As Boolean		' 2016/11/02 追加
    Public mShowErrDialog As Boolean		' 2016/11/02 追加
    Private mGetErrInfo As Boolean		' 2016/11/02 追加
    Private mCalcelUpdate As Boolean		' 2016/11/08 追加
    Private mStartupCheck As Boolean		' 2017/02/08 追加
    Private mStartupFlag As String		' 2017/02/13
    Private mShowInformation As Boolean		' 2017/04/20
    Private mLocalFile As Boolean		' 2016/12/05 追加
    Private mManualName As String		' 2016/08/31 追加
    Private mUpdateName As String		' 2016/11/01 追加
    Private mCloseOK As Boolean		' 2017/02/03 追加
    Private mSheetKey As String()		' 2017/03/13 追加
    ''' <summary>
    ''' Declared as Long, which is wide enough to hold a difference of two timeGetTime readings
    ''' without overflow, even though that import returns Integer.
    ''' </summary>
    Private mMonitorTime As Long		' 2017/12/04 追加
    ''' <summary>
    ''' This Stopwatch stays Nothing until one is created. Elapsed time is only counted between
    ''' Start and Stop calls.
    ''' </summary>
    Private stopWatch As System.Diagnostics.Stopwatch		' 2017/12/04 追加
    ''' <summary>
    ''' This grid reference is not WithEvents, so Handles clauses cannot bind to it. Any event
    ''' wiring would need AddHandler.
    ''' </summary>
    Private mfgrInfo As C1FlexGrid
    Private FirstAttach As Boolean		' 2017/12/27
    Private AttachedCount As Integer		' 2017/12/27
    Private mAutoSave As Boolean		' 2017/10/03 追加
    Private mOfficeClipboard As Integer		' 2017/10/25 追加
    Private mClickRow As Integer		' 2018/01/04 追加
    Private mClickCol As Integer		' 2018/01/04 追加
    Public mLanguage As String		' 2018/04/26 追加
    Private mNewUpdateInformation As Boolean		' 2019/01/22 追加
    Private mNetworkWaitCount As Integer		' 2019/01/23 追加
    '// 2019/03/26 Start 割り込みエラー制御 追加
    Private mpbxImageX As PictureBox()		'// イメージX
    Private mpbxImageY As PictureBox()		'// イメージY
    Private mlblDate As Label()		'// 日付
    Private mlblImageNo As Label()		'// イメージ番号
    Private mlbxError As ListBox()		'// エラー内容
    Private mbtnMail As Button()		'// メールボタン
    Private mtpgError As TabPage()		'// タブページ
    ''' <summary>
    ''' Starts at 0, which is also the first valid index of a zero-based array. A default value
    ''' therefore cannot be told apart from an explicit selection of the first entry.
    ''' </summary>
    Private mSelectError As Integer		'// 選択中のエラー


    ''' <summary>
    ''' Dim at class level declares Private fields, so these arrays have the same access as the
    ''' m-prefixed ones above, even though they share similar names.
    ''' </summary>
    Dim pbxImageX As PictureBox()		'// イメージX
    Dim pbxImageY As PictureBox()		'// イメージY
    Dim lblDate As Label()		'// 日付
    Dim lblImageNo As Label()		'// イメージ番号
    Dim lbxError As ListBox()		'// エラー内容
    Dim btnImage As Button()
    Dim btnImageY As Button()
    Private mlblSaveDate As Label()		'// 日付
    Private mlblError As Label()
    ''' <summary>
    ''' The field is Public but not WithEvents. The tooltip is Nothing until created, and it shows
    ''' text only for controls that have been registered with it.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip		' 2016/04/08 追加

    '// 2019/03/26 End 割り込みエラー制御 追加

    Private BitM As Bitmap
    ''' <summary>
    ''' Holds an instance of the nested CallDelegate type. Invoking it while it is still Nothing
    ''' throws a NullReferenceException.
    ''' </summary>
    Private myDelegate As TMainForm.CallDelegate
    Private mShowErrorDialog As Boolean		' 追記 2019/04/24
    Private mAttachAndReset As Boolean		' 追記 2019/04/24
    Private mSelectImageNo As Integer		' Add 2019/05/21
    Private pbxClickBitmap As System.Windows.Forms.PictureBox
    Private mShowDialog As Boolean
    Private mStreamingError As Integer
    Private mConfigTabNo As Integer
    Private mOpenFirmVersion As String
    ''' <summary>
    ''' The System.Net WebClient is IDisposable and stays Nothing until constructed. Whatever
    ''' creates it also takes on the job of disposing it.
    ''' </summary>
    Private mWebClient As WebClient		'// V1.0.7.0 追加
    Private mDownloadFileName As String		'// V1.0.7.0 追加
    ''' <summary>
    ''' Starts as False until some code sets it.
    ''' </summary>
    Private XpFlag As Boolean		' //#### 2015/01/26 Win7/XP環境での分岐

    ''' <summary>
    ''' timeGetTime takes no arguments and returns milliseconds since Windows started as an unsigned
    ''' 32-bit count. Declared here as a signed Integer, it turns negative after 2^31 ms, about 24.8
    ''' days of uptime. It wraps back to 0 after 2^32 ms, about 49.7 days. Take differences between
    ''' readings rather than comparing raw values.
    ''' </summary>
    Private Declare Function timeGetTime Lib "winmm.dll" () As Integer

End Class
