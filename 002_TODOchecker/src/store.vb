' Checks at startup whether the user holds an active Microsoft Store add-on license or is still
' inside a trial window, then updates the main form's donation button and texts. init_Store sets
' the order of steps. It binds the StoreContext to the main window and asks the Store for add-on
' licenses. It then falls back to a flag kept in local app settings, and only while still unpaid
' reads or creates the stored trial start date. The module flags _Store_IsPaid and
' _Store_IsTestperiod are the state these steps share.
Imports System.Runtime.InteropServices
Imports System.Threading.Tasks
Imports Windows.Services.Store
Imports Windows.Storage
Imports Windows.UI.Popups
Imports System.Windows.Forms
Module store
  Public _Store_context As StoreContext = StoreContext.GetDefault()   'This is needed for MS-Store
  ''' <summary>
  ''' The StoreContext is cast to the COM interface declared at the end of this module so that a
  ''' desktop process can give it an owner window; init_Store calls Initialize on it before any
  ''' Store query.
  ''' </summary>
  Public initWindow As IInitializeWithWindow = CType(CObj(_Store_context), IInitializeWithWindow)

  Private appLicense As StoreAppLicense = Nothing
  Private _Store_SkuStoreId As String = Nothing
  Public _Store_addOnLicense_0 As StoreLicense = Nothing
  Public _Store_IsPaid As Boolean = False
  Public _Store_IsTestperiod As Boolean = True     'at first run I assume to be in test period
  Private _Store_DateStart_TestPeriod As Date = Nothing
  ''' <summary>
  ''' Changes the UI only when Dac_flg is set. When paid, the button is disabled and a thank-you is
  ''' shown; otherwise the button stays enabled with a donation request. The language follows
  ''' Japan_flg.
  ''' </summary>
  Public Sub Msg_update()
    If Dac_flg Then
      If _Store_IsPaid Then
        Var.Button3.Enabled = False
        If Japan_flg Then
          Var.Button3.Text = "寄付"
          Var.Label1.Text = "寄付いただき、ありがとうございました。"
          Var.ToolStripStatusLabel1.Text = "寄付のお願い"
        Else
          Var.Button3.Text = "Donation"
          Var.Label1.Text = "Thank you for your donation."
          Var.ToolStripStatusLabel1.Text = "Donation request"
        End If
      Else
        Var.Button3.Enabled = True
        If Japan_flg Then
          Var.Button3.Text = "寄付"
          Var.Label1.Text = "本ソフトを気に入っていただけたなら、ライセンスを取得して寄付をお願いします。"
          Var.ToolStripStatusLabel1.Text = "寄付のお願い"
        Else
          Var.Button3.Text = "Donation"
          Var.Label1.Text = "If you like this software, please donate by get a license. "
          Var.ToolStripStatusLabel1.Text = "Donation request"
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Being an Async Sub, callers cannot await it; Msg_update runs only after every license check
  ''' has finished.
  ''' </summary>
  Public Async Sub init_Store()
    initWindow.Initialize(Process.GetCurrentProcess().MainWindowHandle)
    Await get_Store_IsPaid()
    Await check_Store_IsPaid()   'store License
    If _Store_IsPaid = False Then
      Await check_init_Store_Testperiod() ' just check date and maybe set Testperiod
    End If
    Msg_update()
  End Sub

  Public Async Function get_Store_IsPaid() As Task(Of Boolean)
    If _Store_context Is Nothing Then _Store_context = StoreContext.GetDefault()
    appLicense = Await _Store_context.GetAppLicenseAsync()
    ' A Nothing license leaves _Store_IsPaid unchanged and returns False.
    If appLicense Is Nothing Then
      Return False
    End If
    ' Only the first add-on license returned is examined, since the loop exits after one item
    ' whether it is active or not.
    If appLicense.AddOnLicenses.Count > 0 Then   ' Check for existence of _Store_IsPaidV3
      For Each item In appLicense.AddOnLicenses
        _Store_addOnLicense_0 = item.Value
        If _Store_addOnLicense_0.IsActive Then
          _Store_IsPaid = True
          Return True
        End If
        Exit For
      Next
    End If
    Return False
  End Function

  Public Async Function check_Store_IsPaid() As Task(Of Boolean)
    If _Store_IsPaid Then
      Return True   ' no need to check nor change
    End If
    Try
      Dim local_IsPaid As Object = ApplicationData.Current.LocalSettings.Values("Store_IsPaid")
      ' On first run the key is absent, so False is written to create it; later runs convert the
      ' stored object to Boolean.
      If local_IsPaid Is Nothing Then   ' Value Not found
        _Store_IsPaid = False
        ApplicationData.Current.LocalSettings.Values("Store_IsPaid") = _Store_IsPaid   ' write value
      Else
        _Store_IsPaid = Convert.ToBoolean(local_IsPaid)
      End If
    Catch ex As Exception 'e.g. if "System.UnauthorizedAccessException" then do not use Store code
      ' Any exception shows its message in a dialog and returns False without changing
      ' _Store_IsPaid.
      Dim dialog As Windows.UI.Popups.MessageDialog = New Windows.UI.Popups.MessageDialog(ex.Message, "Information: Check Store Addon is Paid")
      dialog.ShowAsync()
      Return False
    End Try
    Return _Store_IsPaid
  End Function

  Public Async Function check_init_Store_Testperiod() As Task(Of Boolean)
    Try
      ' The start date is saved with Date.ToString and read back with Convert.ToDateTime, so both
      ' conversions depend on the current culture.
      Dim local_Date_now As Object = ApplicationData.Current.LocalSettings.Values("DateStart_TestPeriod")
      If local_Date_now Is Nothing Then   ' date Not yet set?
        _Store_DateStart_TestPeriod = Date.Now
        ApplicationData.Current.LocalSettings.Values("DateStart_TestPeriod") = _Store_DateStart_TestPeriod.ToString
      Else
        _Store_DateStart_TestPeriod = Convert.ToDateTime(local_Date_now)
      End If
    Catch ex As Exception 'e.g. if "System.UnauthorizedAccessException" then do not use Store code
      Dim dialog As Windows.UI.Popups.MessageDialog = New Windows.UI.Popups.MessageDialog(ex.Message, "Information: Check Store TestPeriod")
      dialog.ShowAsync()
      Return False
    End Try
    ' The trial lasts while start plus _Store_Testrange_in_Days is still in the future. With a
    ' range of 30 days and a start 10 days ago, the end is 20 days ahead, so the flag is True;
    ' after 31 days it becomes False.
    If _Store_DateStart_TestPeriod.AddDays(_Store_Testrange_in_Days) > Date.Now Then
      _Store_IsTestperiod = True
    Else
      _Store_IsTestperiod = False
    End If
    Return _Store_IsTestperiod
  End Function

  ''' <summary>
  ''' The GUID identifies the COM interface, letting .NET call Initialize with a window handle on
  ''' the object behind StoreContext.
  ''' </summary>
  <ComImportAttribute(), InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIUnknown),
   GuidAttribute("3E68D4BD-7135-4D10-8018-9FB6D9F33FA1")>
  Public Interface IInitializeWithWindow
    Sub Initialize(ByVal hwnd As IntPtr)
  End Interface

End Module
