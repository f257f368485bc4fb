'------------------------------------------------------------------------------
' Settings of DalroZo (My.Settings), from My Project\Settings.settings.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
#If _MyType = "WindowsForms" Then
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Anag_CORRENTI() As String
            Get
                Return CType(Me("Anag_CORRENTI"), String)
            End Get
            Set
                Me("Anag_CORRENTI") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\PELRERIO_ANAGRAFICA.accdb")> _
        Public ReadOnly Property BGA_ANAG_strConn() As String
            Get
                Return CType(Me("BGA_ANAG_strConn"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Displayed Cells")> _
        Public Property BGA_AutoSizeColumnsMode() As String
            Get
                Return CType(Me("BGA_AutoSizeColumnsMode"), String)
            End Get
            Set
                Me("BGA_AutoSizeColumnsMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_Bill_of_MATERIAL_REPORT() As String
            Get
                Return CType(Me("BGA_Bill_of_MATERIAL_REPORT"), String)
            End Get
            Set
                Me("BGA_Bill_of_MATERIAL_REPORT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property BGA_CableColorFromRevision() As String
            Get
                Return CType(Me("BGA_CableColorFromRevision"), String)
            End Get
            Set
                Me("BGA_CableColorFromRevision") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property BGA_CableGridColorView() As String
            Get
                Return CType(Me("BGA_CableGridColorView"), String)
            End Get
            Set
                Me("BGA_CableGridColorView") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property BGA_CableRowColorFromCheck() As String
            Get
                Return CType(Me("BGA_CableRowColorFromCheck"), String)
            End Get
            Set
                Me("BGA_CableRowColorFromCheck") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Rq7Vx2KpL9sWm4Tz")> _
        Public ReadOnly Property BGA_CryptoKEY() As String
            Get
                Return CType(Me("BGA_CryptoKEY"), String)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("Cell Select")> _
        Public Property BGA_GridSelectionMode() As String
            Get
                Return CType(Me("BGA_GridSelectionMode"), String)
            End Get
            Set
                Me("BGA_GridSelectionMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_LastQRY() As String
            Get
                Return CType(Me("BGA_LastQRY"), String)
            End Get
            Set
                Me("BGA_LastQRY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_LastQRY_CABLE() As String
            Get
                Return CType(Me("BGA_LastQRY_CABLE"), String)
            End Get
            Set
                Me("BGA_LastQRY_CABLE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property BGA_MinimizeRIBBON() As String
            Get
                Return CType(Me("BGA_MinimizeRIBBON"), String)
            End Get
            Set
                Me("BGA_MinimizeRIBBON") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_PRJ_strConn() As String
            Get
                Return CType(Me("BGA_PRJ_strConn"), String)
            End Get
            Set
                Me("BGA_PRJ_strConn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_PRJ_strConn_LocalFILLING() As String
            Get
                Return CType(Me("BGA_PRJ_strConn_LocalFILLING"), String)
            End Get
            Set
                Me("BGA_PRJ_strConn_LocalFILLING") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_QR_Code() As String
            Get
                Return CType(Me("BGA_QR_Code"), String)
            End Get
            Set
                Me("BGA_QR_Code") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public ReadOnly Property BGA_VisualStyle() As Integer
            Get
                Return CType(Me("BGA_VisualStyle"), Integer)
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_WorK_PROGRESS_REPORT() As String
            Get
                Return CType(Me("BGA_WorK_PROGRESS_REPORT"), String)
            End Get
            Set
                Me("BGA_WorK_PROGRESS_REPORT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property BGA_WorK_PROGRESS_REPORT_QRY() As String
            Get
                Return CType(Me("BGA_WorK_PROGRESS_REPORT_QRY"), String)
            End Get
            Set
                Me("BGA_WorK_PROGRESS_REPORT_QRY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property CEVO_RequestCODE() As String
            Get
                Return CType(Me("CEVO_RequestCODE"), String)
            End Get
            Set
                Me("CEVO_RequestCODE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("10")> _
        Public Property CEVO_StartCOUNTER() As Integer
            Get
                Return CType(Me("CEVO_StartCOUNTER"), Integer)
            End Get
            Set
                Me("CEVO_StartCOUNTER") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property CEVO_VER_Startup_FAST() As Boolean
            Get
                Return CType(Me("CEVO_VER_Startup_FAST"), Boolean)
            End Get
            Set
                Me("CEVO_VER_Startup_FAST") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property CONFIG_QR_Code_Active() As Boolean
            Get
                Return CType(Me("CONFIG_QR_Code_Active"), Boolean)
            End Get
            Set
                Me("CONFIG_QR_Code_Active") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property Funzione_Importazione_Connessioni_ATTIVA() As Boolean
            Get
                Return CType(Me("Funzione_Importazione_Connessioni_ATTIVA"), Boolean)
            End Get
            Set
                Me("Funzione_Importazione_Connessioni_ATTIVA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjectNAME() As String
            Get
                Return CType(Me("ProjectNAME"), String)
            End Get
            Set
                Me("ProjectNAME") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjectNAME_ACCDB() As String
            Get
                Return CType(Me("ProjectNAME_ACCDB"), String)
            End Get
            Set
                Me("ProjectNAME_ACCDB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjectNAME_ACCDB_PASS() As String
            Get
                Return CType(Me("ProjectNAME_ACCDB_PASS"), String)
            End Get
            Set
                Me("ProjectNAME_ACCDB_PASS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property ProjectNAME_FOLDER() As String
            Get
                Return CType(Me("ProjectNAME_FOLDER"), String)
            End Get
            Set
                Me("ProjectNAME_FOLDER") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ProjectNAME_NETWORK_LocalFILLING() As Boolean
            Get
                Return CType(Me("ProjectNAME_NETWORK_LocalFILLING"), Boolean)
            End Get
            Set
                Me("ProjectNAME_NETWORK_LocalFILLING") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property ProjectNAME_NETWORK_VERSION() As Boolean
            Get
                Return CType(Me("ProjectNAME_NETWORK_VERSION"), Boolean)
            End Get
            Set
                Me("ProjectNAME_NETWORK_VERSION") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_CABLELISTN() As String
            Get
                Return CType(Me("Project_Info_CABLELISTN"), String)
            End Get
            Set
                Me("Project_Info_CABLELISTN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_CUSTOMER() As String
            Get
                Return CType(Me("Project_Info_CUSTOMER"), String)
            End Get
            Set
                Me("Project_Info_CUSTOMER") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_DATE() As String
            Get
                Return CType(Me("Project_Info_DATE"), String)
            End Get
            Set
                Me("Project_Info_DATE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_DESCRIPTION() As String
            Get
                Return CType(Me("Project_Info_DESCRIPTION"), String)
            End Get
            Set
                Me("Project_Info_DESCRIPTION") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_JOB() As String
            Get
                Return CType(Me("Project_Info_JOB"), String)
            End Get
            Set
                Me("Project_Info_JOB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_MACROAREA() As String
            Get
                Return CType(Me("Project_Info_MACROAREA"), String)
            End Get
            Set
                Me("Project_Info_MACROAREA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_REVAPPROVED() As String
            Get
                Return CType(Me("Project_Info_REVAPPROVED"), String)
            End Get
            Set
                Me("Project_Info_REVAPPROVED") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_REVCHECKED() As String
            Get
                Return CType(Me("Project_Info_REVCHECKED"), String)
            End Get
            Set
                Me("Project_Info_REVCHECKED") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Project_Info_SYSTEMS() As String
            Get
                Return CType(Me("Project_Info_SYSTEMS"), String)
            End Get
            Set
                Me("Project_Info_SYSTEMS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" />")> _
        Public Property Recent_PROJECTS() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("Recent_PROJECTS"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("Recent_PROJECTS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property REV_rm() As String
            Get
                Return CType(Me("REV_rm"), String)
            End Get
            Set
                Me("REV_rm") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property REV_tc() As String
            Get
                Return CType(Me("REV_tc"), String)
            End Get
            Set
                Me("REV_tc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property REV_ti() As String
            Get
                Return CType(Me("REV_ti"), String)
            End Get
            Set
                Me("REV_ti") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property REV_tp() As String
            Get
                Return CType(Me("REV_tp"), String)
            End Get
            Set
                Me("REV_tp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property REV_tt() As String
            Get
                Return CType(Me("REV_tt"), String)
            End Get
            Set
                Me("REV_tt") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Summary_PRINTOUTS() As String
            Get
                Return CType(Me("Summary_PRINTOUTS"), String)
            End Get
            Set
                Me("Summary_PRINTOUTS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property TORMEDOR_LastQRY() As String
            Get
                Return CType(Me("TORMEDOR_LastQRY"), String)
            End Get
            Set
                Me("TORMEDOR_LastQRY") = value
            End Set
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_ComputerSystem</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_Processor</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_DiskDrive</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_OperatingSystem</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_NetworkAdapter</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"  <string>Win32_BIOS</string>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"</ArrayOfString>")> _
        Public ReadOnly Property TORMEDOR_SystemDevices() As String()
            Get
                Return CType(Me("TORMEDOR_SystemDevices"), String())
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property USER_CABLE() As String
            Get
                Return CType(Me("USER_CABLE"), String)
            End Get
            Set
                Me("USER_CABLE") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property USER_CABLETRAY() As String
            Get
                Return CType(Me("USER_CABLETRAY"), String)
            End Get
            Set
                Me("USER_CABLETRAY") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_DATE_registation() As String
            Get
                Return CType(Me("User_DATE_registation"), String)
            End Get
            Set
                Me("User_DATE_registation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_EMAIL() As String
            Get
                Return CType(Me("User_EMAIL"), String)
            End Get
            Set
                Me("User_EMAIL") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_NAME() As String
            Get
                Return CType(Me("User_NAME"), String)
            End Get
            Set
                Me("User_NAME") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property User_NETWORK_active() As Boolean
            Get
                Return CType(Me("User_NETWORK_active"), Boolean)
            End Get
            Set
                Me("User_NETWORK_active") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_NETWORK_board() As String
            Get
                Return CType(Me("User_NETWORK_board"), String)
            End Get
            Set
                Me("User_NETWORK_board") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_PASS() As String
            Get
                Return CType(Me("User_PASS"), String)
            End Get
            Set
                Me("User_PASS") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property User_TIME_registation() As String
            Get
                Return CType(Me("User_TIME_registation"), String)
            End Get
            Set
                Me("User_TIME_registation") = value
            End Set
        End Property

        ' The TORMEDOR_ names are the same settings as their BGA_ twins (written under one name, read under the other).
        Public ReadOnly Property TORMEDOR_ANAG_strConn() As String
            Get
                Return BGA_ANAG_strConn
            End Get
        End Property

        Public Property TORMEDOR_AutoSizeColumnsMode() As String
            Get
                Return BGA_AutoSizeColumnsMode
            End Get
            Set
                BGA_AutoSizeColumnsMode = value
            End Set
        End Property

        Public Property TORMEDOR_GridSelectionMode() As String
            Get
                Return BGA_GridSelectionMode
            End Get
            Set
                BGA_GridSelectionMode = value
            End Set
        End Property

        Public Property TORMEDOR_PRJ_strConn() As String
            Get
                Return BGA_PRJ_strConn
            End Get
            Set
                BGA_PRJ_strConn = value
            End Set
        End Property

        Public Property TORMEDOR_PRJ_strConn_LocalFILLING() As String
            Get
                Return BGA_PRJ_strConn_LocalFILLING
            End Get
            Set
                BGA_PRJ_strConn_LocalFILLING = value
            End Set
        End Property

        Public Property TORMEDOR_QR_Code() As String
            Get
                Return BGA_QR_Code
            End Get
            Set
                BGA_QR_Code = value
            End Set
        End Property

        Public ReadOnly Property TORMEDOR_VisualStyle() As Integer
            Get
                Return BGA_VisualStyle
            End Get
        End Property

        Public Property TORMEDOR_WorK_PROGRESS_REPORT() As String
            Get
                Return BGA_WorK_PROGRESS_REPORT
            End Get
            Set
                BGA_WorK_PROGRESS_REPORT = value
            End Set
        End Property

        Public Property TORMEDOR_WorK_PROGRESS_REPORT_QRY() As String
            Get
                Return BGA_WorK_PROGRESS_REPORT_QRY
            End Get
            Set
                BGA_WorK_PROGRESS_REPORT_QRY = value
            End Set
        End Property

    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.DalroZo.My.MySettings
            Get
                Return Global.DalroZo.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
