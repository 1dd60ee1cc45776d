Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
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
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Відкрити робочий набір")>  _
        Public Property DLG_OPEN_WOR_UA() As String
            Get
                Return CType(Me("DLG_OPEN_WOR_UA"),String)
            End Get
            Set
                Me("DLG_OPEN_WOR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Open MapInfo Workspace")>  _
        Public Property DLG_OPEN_WOR_EN() As String
            Get
                Return CType(Me("DLG_OPEN_WOR_EN"),String)
            End Get
            Set
                Me("DLG_OPEN_WOR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть папку, в яку буде зібрано робочий набір")>  _
        Public Property DLG_SELECT_DIR_UA() As String
            Get
                Return CType(Me("DLG_SELECT_DIR_UA"),String)
            End Get
            Set
                Me("DLG_SELECT_DIR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Select directory for workspace")>  _
        Public Property DLG_SELECT_DIR_EN() As String
            Get
                Return CType(Me("DLG_SELECT_DIR_EN"),String)
            End Get
            Set
                Me("DLG_SELECT_DIR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Вкажіть шлях до робочого набору!")>  _
        Public Property MSG_CHOOSE_WOR_PATH_UA() As String
            Get
                Return CType(Me("MSG_CHOOSE_WOR_PATH_UA"),String)
            End Get
            Set
                Me("MSG_CHOOSE_WOR_PATH_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Choose MapInfo Workspace!")>  _
        Public Property MSG_CHOOSE_WOR_PATH_EN() As String
            Get
                Return CType(Me("MSG_CHOOSE_WOR_PATH_EN"),String)
            End Get
            Set
                Me("MSG_CHOOSE_WOR_PATH_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Вкажіть шлях до папки для робочого набору (архіву)!")>  _
        Public Property MSG_CHOOSE_NEWWOR_PATH_UA() As String
            Get
                Return CType(Me("MSG_CHOOSE_NEWWOR_PATH_UA"),String)
            End Get
            Set
                Me("MSG_CHOOSE_NEWWOR_PATH_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Choose path to folder for new workspace (archive)!")>  _
        Public Property MSG_CHOOSE_NEWWOR_PATH_EN() As String
            Get
                Return CType(Me("MSG_CHOOSE_NEWWOR_PATH_EN"),String)
            End Get
            Set
                Me("MSG_CHOOSE_NEWWOR_PATH_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Вкажіть назву для нового робочого набору (архіву)!")>  _
        Public Property MSG_CHOOSE_WOR_NAME_UA() As String
            Get
                Return CType(Me("MSG_CHOOSE_WOR_NAME_UA"),String)
            End Get
            Set
                Me("MSG_CHOOSE_WOR_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Enter name for new workspace (archive)!")>  _
        Public Property MSG_CHOOSE_WOR_NAME_EN() As String
            Get
                Return CType(Me("MSG_CHOOSE_WOR_NAME_EN"),String)
            End Get
            Set
                Me("MSG_CHOOSE_WOR_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Папка для робочого набору")>  _
        Public Property LBL_NEW_WOR_PATH_UA() As String
            Get
                Return CType(Me("LBL_NEW_WOR_PATH_UA"),String)
            End Get
            Set
                Me("LBL_NEW_WOR_PATH_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Folder for workspace")>  _
        Public Property LBL_NEW_WOR_PATH_EN() As String
            Get
                Return CType(Me("LBL_NEW_WOR_PATH_EN"),String)
            End Get
            Set
                Me("LBL_NEW_WOR_PATH_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Папка для архіва")>  _
        Public Property LBL_NEW_ARCH_PATH_UA() As String
            Get
                Return CType(Me("LBL_NEW_ARCH_PATH_UA"),String)
            End Get
            Set
                Me("LBL_NEW_ARCH_PATH_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Folder for archive")>  _
        Public Property LBL_NEW_ARCH_PATH_EN() As String
            Get
                Return CType(Me("LBL_NEW_ARCH_PATH_EN"),String)
            End Get
            Set
                Me("LBL_NEW_ARCH_PATH_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Назва робочого набору")>  _
        Public Property LBL_WOR_NAME_UA() As String
            Get
                Return CType(Me("LBL_WOR_NAME_UA"),String)
            End Get
            Set
                Me("LBL_WOR_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Workspace name")>  _
        Public Property LBL_WOR_NAME_EN() As String
            Get
                Return CType(Me("LBL_WOR_NAME_EN"),String)
            End Get
            Set
                Me("LBL_WOR_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Назва архіва")>  _
        Public Property LBL_ARCH_NAME_UA() As String
            Get
                Return CType(Me("LBL_ARCH_NAME_UA"),String)
            End Get
            Set
                Me("LBL_ARCH_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Archive name")>  _
        Public Property LBL_ARCH_NAME_EN() As String
            Get
                Return CType(Me("LBL_ARCH_NAME_EN"),String)
            End Get
            Set
                Me("LBL_ARCH_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Клікніть двічі, щоб переглянути зображення")>  _
        Public Property TIP_RASTER_PREVIEW_UA() As String
            Get
                Return CType(Me("TIP_RASTER_PREVIEW_UA"),String)
            End Get
            Set
                Me("TIP_RASTER_PREVIEW_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Double-click to show raster image")>  _
        Public Property TIP_RASTER_PREVIEW_EN() As String
            Get
                Return CType(Me("TIP_RASTER_PREVIEW_EN"),String)
            End Get
            Set
                Me("TIP_RASTER_PREVIEW_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Позначте, щоб скопіювати растр")>  _
        Public Property TIP_RASTER_COPY_UA() As String
            Get
                Return CType(Me("TIP_RASTER_COPY_UA"),String)
            End Get
            Set
                Me("TIP_RASTER_COPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mark it to copy raster")>  _
        Public Property TIP_RASTER_COPY_EN() As String
            Get
                Return CType(Me("TIP_RASTER_COPY_EN"),String)
            End Get
            Set
                Me("TIP_RASTER_COPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Позначте, щоб скопіювати растр із низькою якістю")>  _
        Public Property TIP_RASTER_LOWCOPY_UA() As String
            Get
                Return CType(Me("TIP_RASTER_LOWCOPY_UA"),String)
            End Get
            Set
                Me("TIP_RASTER_LOWCOPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mark it to copy raster with low quality")>  _
        Public Property TIP_RASTER_LOWCOPY_EN() As String
            Get
                Return CType(Me("TIP_RASTER_LOWCOPY_EN"),String)
            End Get
            Set
                Me("TIP_RASTER_LOWCOPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Позначте, щоб створити 'пусту' копію растру")>  _
        Public Property TIP_RASTER_EMPTY_UA() As String
            Get
                Return CType(Me("TIP_RASTER_EMPTY_UA"),String)
            End Get
            Set
                Me("TIP_RASTER_EMPTY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mark it to create empty copy of raster")>  _
        Public Property TIP_RASTER_EMPTY_EN() As String
            Get
                Return CType(Me("TIP_RASTER_EMPTY_EN"),String)
            End Get
            Set
                Me("TIP_RASTER_EMPTY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Не можу запустити службу відправки електронної пошти!")>  _
        Public Property ERR_MAIL_UA() As String
            Get
                Return CType(Me("ERR_MAIL_UA"),String)
            End Get
            Set
                Me("ERR_MAIL_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Can't start service to sending e-mail!")>  _
        Public Property ERR_MAIL_EN() As String
            Get
                Return CType(Me("ERR_MAIL_EN"),String)
            End Get
            Set
                Me("ERR_MAIL_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Подвійний клік виведе вікно із переліком шарів даної карти")>  _
        Public Property TIP_SHOW_LAYERS_UA() As String
            Get
                Return CType(Me("TIP_SHOW_LAYERS_UA"),String)
            End Get
            Set
                Me("TIP_SHOW_LAYERS_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Double-click to open window with list of all layers of this map")>  _
        Public Property TIP_SHOW_LAYERS_EN() As String
            Get
                Return CType(Me("TIP_SHOW_LAYERS_EN"),String)
            End Get
            Set
                Me("TIP_SHOW_LAYERS_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть клітину та наберіть назву папки. Активувати режим вводу можна також подвійним " & _ 
            "кліком або F2")>  _
        Public Property TIP_ENTER_MAP_NAME_UA() As String
            Get
                Return CType(Me("TIP_ENTER_MAP_NAME_UA"),String)
            End Get
            Set
                Me("TIP_ENTER_MAP_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Enter name of map ")>  _
        Public Property TIP_ENTER_MAP_NAME_EN() As String
            Get
                Return CType(Me("TIP_ENTER_MAP_NAME_EN"),String)
            End Get
            Set
                Me("TIP_ENTER_MAP_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Символьне")>  _
        Public Property COL_TYPE_CHAR_UA() As String
            Get
                Return CType(Me("COL_TYPE_CHAR_UA"),String)
            End Get
            Set
                Me("COL_TYPE_CHAR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Character")>  _
        Public Property COL_TYPE_CHAR_EN() As String
            Get
                Return CType(Me("COL_TYPE_CHAR_EN"),String)
            End Get
            Set
                Me("COL_TYPE_CHAR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Видалити поточний рядок?")>  _
        Public Property MSG_DEL_ROW_UA() As String
            Get
                Return CType(Me("MSG_DEL_ROW_UA"),String)
            End Get
            Set
                Me("MSG_DEL_ROW_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Delete current row?")>  _
        Public Property MSG_DEL_ROW_EN() As String
            Get
                Return CType(Me("MSG_DEL_ROW_EN"),String)
            End Get
            Set
                Me("MSG_DEL_ROW_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Пароль має бути 4 і більше символів!!!")>  _
        Public Property MSG_PASS_UA() As String
            Get
                Return CType(Me("MSG_PASS_UA"),String)
            End Get
            Set
                Me("MSG_PASS_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Password must be 4 and more characters!!!")>  _
        Public Property MSG_PASS_EN() As String
            Get
                Return CType(Me("MSG_PASS_EN"),String)
            End Get
            Set
                Me("MSG_PASS_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Введено різні паролі!!!")>  _
        Public Property MSG_PASS_DIFFERENT_UA() As String
            Get
                Return CType(Me("MSG_PASS_DIFFERENT_UA"),String)
            End Get
            Set
                Me("MSG_PASS_DIFFERENT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Check up the entered passwords!!!")>  _
        Public Property MSG_PASS_DIFFERENT_EN() As String
            Get
                Return CType(Me("MSG_PASS_DIFFERENT_EN"),String)
            End Get
            Set
                Me("MSG_PASS_DIFFERENT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Пошук картографічних вікон: ")>  _
        Public Property STATUS_SEARCH_MAP_WIN_UA() As String
            Get
                Return CType(Me("STATUS_SEARCH_MAP_WIN_UA"),String)
            End Get
            Set
                Me("STATUS_SEARCH_MAP_WIN_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Search maps: ")>  _
        Public Property STATUS_SEARCH_MAP_WIN_EN() As String
            Get
                Return CType(Me("STATUS_SEARCH_MAP_WIN_EN"),String)
            End Get
            Set
                Me("STATUS_SEARCH_MAP_WIN_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Створюю папку: ")>  _
        Public Property STATUS_CREATE_DIR_UA() As String
            Get
                Return CType(Me("STATUS_CREATE_DIR_UA"),String)
            End Get
            Set
                Me("STATUS_CREATE_DIR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Create folder: ")>  _
        Public Property STATUS_CREATE_DIR_EN() As String
            Get
                Return CType(Me("STATUS_CREATE_DIR_EN"),String)
            End Get
            Set
                Me("STATUS_CREATE_DIR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Ціле")>  _
        Public Property COL_TYPE_INT_UA() As String
            Get
                Return CType(Me("COL_TYPE_INT_UA"),String)
            End Get
            Set
                Me("COL_TYPE_INT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Integer")>  _
        Public Property COL_TYPE_INT_EN() As String
            Get
                Return CType(Me("COL_TYPE_INT_EN"),String)
            End Get
            Set
                Me("COL_TYPE_INT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Коротке ціле")>  _
        Public Property COL_TYPE_SMALLINT_UA() As String
            Get
                Return CType(Me("COL_TYPE_SMALLINT_UA"),String)
            End Get
            Set
                Me("COL_TYPE_SMALLINT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SmallInt")>  _
        Public Property COL_TYPE_SMALLINT_EN() As String
            Get
                Return CType(Me("COL_TYPE_SMALLINT_EN"),String)
            End Get
            Set
                Me("COL_TYPE_SMALLINT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Десяткове")>  _
        Public Property COL_TYPE_DECIMAL_UA() As String
            Get
                Return CType(Me("COL_TYPE_DECIMAL_UA"),String)
            End Get
            Set
                Me("COL_TYPE_DECIMAL_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Decimal")>  _
        Public Property COL_TYPE_DECIMAL_EN() As String
            Get
                Return CType(Me("COL_TYPE_DECIMAL_EN"),String)
            End Get
            Set
                Me("COL_TYPE_DECIMAL_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Дійсне")>  _
        Public Property COL_TYPE_FLOAT_UA() As String
            Get
                Return CType(Me("COL_TYPE_FLOAT_UA"),String)
            End Get
            Set
                Me("COL_TYPE_FLOAT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Float")>  _
        Public Property COL_TYPE_FLOAT_EN() As String
            Get
                Return CType(Me("COL_TYPE_FLOAT_EN"),String)
            End Get
            Set
                Me("COL_TYPE_FLOAT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Дата")>  _
        Public Property COL_TYPE_DATE_UA() As String
            Get
                Return CType(Me("COL_TYPE_DATE_UA"),String)
            End Get
            Set
                Me("COL_TYPE_DATE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Date")>  _
        Public Property COL_TYPE_DATE_EN() As String
            Get
                Return CType(Me("COL_TYPE_DATE_EN"),String)
            End Get
            Set
                Me("COL_TYPE_DATE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Логічне")>  _
        Public Property COL_TYPE_LOGICAL_UA() As String
            Get
                Return CType(Me("COL_TYPE_LOGICAL_UA"),String)
            End Get
            Set
                Me("COL_TYPE_LOGICAL_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Logical")>  _
        Public Property COL_TYPE_LOGICAL_EN() As String
            Get
                Return CType(Me("COL_TYPE_LOGICAL_EN"),String)
            End Get
            Set
                Me("COL_TYPE_LOGICAL_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Видаляю тимчасові файли: ")>  _
        Public Property STATUS_DEL_TEMP_FILE_UA() As String
            Get
                Return CType(Me("STATUS_DEL_TEMP_FILE_UA"),String)
            End Get
            Set
                Me("STATUS_DEL_TEMP_FILE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Deleting temporary files: ")>  _
        Public Property STATUS_DEL_TEMP_FILE_EN() As String
            Get
                Return CType(Me("STATUS_DEL_TEMP_FILE_EN"),String)
            End Get
            Set
                Me("STATUS_DEL_TEMP_FILE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Видаляю тимчасові папки: ")>  _
        Public Property STATUS_DEL_TEMP_DIR_UA() As String
            Get
                Return CType(Me("STATUS_DEL_TEMP_DIR_UA"),String)
            End Get
            Set
                Me("STATUS_DEL_TEMP_DIR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Deleting temporary folders: ")>  _
        Public Property STATUS_DEL_TEMP_DIR_EN() As String
            Get
                Return CType(Me("STATUS_DEL_TEMP_DIR_EN"),String)
            End Get
            Set
                Me("STATUS_DEL_TEMP_DIR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Робочий набір успішно упаковано!!! Час завершення: ")>  _
        Public Property MSG_FINISH_PACK_UA() As String
            Get
                Return CType(Me("MSG_FINISH_PACK_UA"),String)
            End Get
            Set
                Me("MSG_FINISH_PACK_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Workspace successfully packed!!! Time of completion: ")>  _
        Public Property MSG_FINISH_PACK_EN() As String
            Get
                Return CType(Me("MSG_FINISH_PACK_EN"),String)
            End Get
            Set
                Me("MSG_FINISH_PACK_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Ініціалізація...")>  _
        Public Property STATUS_PACK_INIT_UA() As String
            Get
                Return CType(Me("STATUS_PACK_INIT_UA"),String)
            End Get
            Set
                Me("STATUS_PACK_INIT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Initializing...")>  _
        Public Property STATUS_PACK_INIT_EN() As String
            Get
                Return CType(Me("STATUS_PACK_INIT_EN"),String)
            End Get
            Set
                Me("STATUS_PACK_INIT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Об'єктів ")>  _
        Public Property STATUS_OBJ_UA() As String
            Get
                Return CType(Me("STATUS_OBJ_UA"),String)
            End Get
            Set
                Me("STATUS_OBJ_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Objects ")>  _
        Public Property STATUS_OBJ_EN() As String
            Get
                Return CType(Me("STATUS_OBJ_EN"),String)
            End Get
            Set
                Me("STATUS_OBJ_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Знайдено посилання на растр: ")>  _
        Public Property REPORT_RASTER_REF_UA() As String
            Get
                Return CType(Me("REPORT_RASTER_REF_UA"),String)
            End Get
            Set
                Me("REPORT_RASTER_REF_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Found reference to raster:")>  _
        Public Property REPORT_RASTER_REF_EN() As String
            Get
                Return CType(Me("REPORT_RASTER_REF_EN"),String)
            End Get
            Set
                Me("REPORT_RASTER_REF_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Підготовка до упаковки...")>  _
        Public Property STATUS_START_PACK_UA() As String
            Get
                Return CType(Me("STATUS_START_PACK_UA"),String)
            End Get
            Set
                Me("STATUS_START_PACK_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Preparation to packing...")>  _
        Public Property STATUS_START_PACK_EN() As String
            Get
                Return CType(Me("STATUS_START_PACK_EN"),String)
            End Get
            Set
                Me("STATUS_START_PACK_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Копіюю шрифти до ")>  _
        Public Property STATUS_COPY_FONT_UA() As String
            Get
                Return CType(Me("STATUS_COPY_FONT_UA"),String)
            End Get
            Set
                Me("STATUS_COPY_FONT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Copy fonts to ")>  _
        Public Property STATUS_COPY_FONT_EN() As String
            Get
                Return CType(Me("STATUS_COPY_FONT_EN"),String)
            End Get
            Set
                Me("STATUS_COPY_FONT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Зберігаю таблицю ")>  _
        Public Property STATUS_COMMIT_TABLE_UA() As String
            Get
                Return CType(Me("STATUS_COMMIT_TABLE_UA"),String)
            End Get
            Set
                Me("STATUS_COMMIT_TABLE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Commit Table ")>  _
        Public Property STATUS_COMMIT_TABLE_EN() As String
            Get
                Return CType(Me("STATUS_COMMIT_TABLE_EN"),String)
            End Get
            Set
                Me("STATUS_COMMIT_TABLE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(" до ")>  _
        Public Property STATUS_COMMIT_TO_UA() As String
            Get
                Return CType(Me("STATUS_COMMIT_TO_UA"),String)
            End Get
            Set
                Me("STATUS_COMMIT_TO_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(" to ")>  _
        Public Property STATUS_COMMIT_TO_EN() As String
            Get
                Return CType(Me("STATUS_COMMIT_TO_EN"),String)
            End Get
            Set
                Me("STATUS_COMMIT_TO_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Запис PEN-файлу...")>  _
        Public Property STATUS_SAVE_PEN_UA() As String
            Get
                Return CType(Me("STATUS_SAVE_PEN_UA"),String)
            End Get
            Set
                Me("STATUS_SAVE_PEN_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Save PEN-file...")>  _
        Public Property STATUS_SAVE_PEN_EN() As String
            Get
                Return CType(Me("STATUS_SAVE_PEN_EN"),String)
            End Get
            Set
                Me("STATUS_SAVE_PEN_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Не можу запустити ")>  _
        Public Property ERR_RUN_APP_UA() As String
            Get
                Return CType(Me("ERR_RUN_APP_UA"),String)
            End Get
            Set
                Me("ERR_RUN_APP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Can't start ")>  _
        Public Property ERR_RUN_APP_EN() As String
            Get
                Return CType(Me("ERR_RUN_APP_EN"),String)
            End Get
            Set
                Me("ERR_RUN_APP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Знайдено посилання на растр ")>  _
        Public Property MGS_FOUND_RASTER_UA() As String
            Get
                Return CType(Me("MGS_FOUND_RASTER_UA"),String)
            End Get
            Set
                Me("MGS_FOUND_RASTER_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Found reference to raster")>  _
        Public Property MGS_FOUND_RASTER_EN() As String
            Get
                Return CType(Me("MGS_FOUND_RASTER_EN"),String)
            End Get
            Set
                Me("MGS_FOUND_RASTER_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(", який не існує або недоступний.")>  _
        Public Property MGS_RASTER_NOEXISTS_UA() As String
            Get
                Return CType(Me("MGS_RASTER_NOEXISTS_UA"),String)
            End Get
            Set
                Me("MGS_RASTER_NOEXISTS_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(". Raster not exist or inaccessible.")>  _
        Public Property MGS_RASTER_NOEXISTS_EN() As String
            Get
                Return CType(Me("MGS_RASTER_NOEXISTS_EN"),String)
            End Get
            Set
                Me("MGS_RASTER_NOEXISTS_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Бажаєте вказати вручну місцезнаходження файлу або його копії?")>  _
        Public Property MGS_RASTER_QUE_UA() As String
            Get
                Return CType(Me("MGS_RASTER_QUE_UA"),String)
            End Get
            Set
                Me("MGS_RASTER_QUE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Do you want specify the location of raster manually?")>  _
        Public Property MGS_RASTER_QUE_EN() As String
            Get
                Return CType(Me("MGS_RASTER_QUE_EN"),String)
            End Get
            Set
                Me("MGS_RASTER_QUE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть растровий файл замість ")>  _
        Public Property DLG_CHOOSE_RASTER_UA() As String
            Get
                Return CType(Me("DLG_CHOOSE_RASTER_UA"),String)
            End Get
            Set
                Me("DLG_CHOOSE_RASTER_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Choose a raster in place of ")>  _
        Public Property DLG_CHOOSE_RASTER_EN() As String
            Get
                Return CType(Me("DLG_CHOOSE_RASTER_EN"),String)
            End Get
            Set
                Me("DLG_CHOOSE_RASTER_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Підготовка до копіювання растрів...")>  _
        Public Property STATUS_PREP_COPY_RASTER_UA() As String
            Get
                Return CType(Me("STATUS_PREP_COPY_RASTER_UA"),String)
            End Get
            Set
                Me("STATUS_PREP_COPY_RASTER_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Preparing to copy raster...")>  _
        Public Property STATUS_PREP_COPY_RASTER_EN() As String
            Get
                Return CType(Me("STATUS_PREP_COPY_RASTER_EN"),String)
            End Get
            Set
                Me("STATUS_PREP_COPY_RASTER_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Обробка растру: ")>  _
        Public Property STATUS_CUR_RASTER_UA() As String
            Get
                Return CType(Me("STATUS_CUR_RASTER_UA"),String)
            End Get
            Set
                Me("STATUS_CUR_RASTER_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Current raster: ")>  _
        Public Property STATUS_CUR_RASTER_EN() As String
            Get
                Return CType(Me("STATUS_CUR_RASTER_EN"),String)
            End Get
            Set
                Me("STATUS_CUR_RASTER_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Растр скопійовано до: ")>  _
        Public Property LOG_RASTER_COPY_UA() As String
            Get
                Return CType(Me("LOG_RASTER_COPY_UA"),String)
            End Get
            Set
                Me("LOG_RASTER_COPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Raster copied to: ")>  _
        Public Property LOG_RASTER_COPY_EN() As String
            Get
                Return CType(Me("LOG_RASTER_COPY_EN"),String)
            End Get
            Set
                Me("LOG_RASTER_COPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Low-Quality растр збережено до: ")>  _
        Public Property LOG_LOWRASTER_COPY_UA() As String
            Get
                Return CType(Me("LOG_LOWRASTER_COPY_UA"),String)
            End Get
            Set
                Me("LOG_LOWRASTER_COPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Low-Quality Raster saved to: ")>  _
        Public Property LOG_LOWRASTER_COPY_EN() As String
            Get
                Return CType(Me("LOG_LOWRASTER_COPY_EN"),String)
            End Get
            Set
                Me("LOG_LOWRASTER_COPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Empty-растр збережено до: ")>  _
        Public Property LOG_EMPTYRASTER_COPY_UA() As String
            Get
                Return CType(Me("LOG_EMPTYRASTER_COPY_UA"),String)
            End Get
            Set
                Me("LOG_EMPTYRASTER_COPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Empty-Raster saved to: ")>  _
        Public Property LOG_EMPTYRASTER_COPY_EN() As String
            Get
                Return CType(Me("LOG_EMPTYRASTER_COPY_EN"),String)
            End Get
            Set
                Me("LOG_EMPTYRASTER_COPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Назва поля")>  _
        Public Property COL_TABLE_NAME_UA() As String
            Get
                Return CType(Me("COL_TABLE_NAME_UA"),String)
            End Get
            Set
                Me("COL_TABLE_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Field name")>  _
        Public Property COL_TABLE_NAME_EN() As String
            Get
                Return CType(Me("COL_TABLE_NAME_EN"),String)
            End Get
            Set
                Me("COL_TABLE_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Тип поля")>  _
        Public Property COL_TABLE_TYPE_UA() As String
            Get
                Return CType(Me("COL_TABLE_TYPE_UA"),String)
            End Get
            Set
                Me("COL_TABLE_TYPE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Type")>  _
        Public Property COL_TABLE_TYPE_EN() As String
            Get
                Return CType(Me("COL_TABLE_TYPE_EN"),String)
            End Get
            Set
                Me("COL_TABLE_TYPE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Розмір поля")>  _
        Public Property COL_TABLE_SIZE_UA() As String
            Get
                Return CType(Me("COL_TABLE_SIZE_UA"),String)
            End Get
            Set
                Me("COL_TABLE_SIZE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Size")>  _
        Public Property COL_TABLE_SIZE_EN() As String
            Get
                Return CType(Me("COL_TABLE_SIZE_EN"),String)
            End Get
            Set
                Me("COL_TABLE_SIZE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Початок упаковки...")>  _
        Public Property MSG_START_PACK_UA() As String
            Get
                Return CType(Me("MSG_START_PACK_UA"),String)
            End Get
            Set
                Me("MSG_START_PACK_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Starting pack...")>  _
        Public Property MSG_START_PACK_EN() As String
            Get
                Return CType(Me("MSG_START_PACK_EN"),String)
            End Get
            Set
                Me("MSG_START_PACK_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Змінюю структуру таблиці ")>  _
        Public Property STATUS_CHANGE_STRUCTURE_UA() As String
            Get
                Return CType(Me("STATUS_CHANGE_STRUCTURE_UA"),String)
            End Get
            Set
                Me("STATUS_CHANGE_STRUCTURE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Change structure ")>  _
        Public Property STATUS_CHANGE_STRUCTURE_EN() As String
            Get
                Return CType(Me("STATUS_CHANGE_STRUCTURE_EN"),String)
            End Get
            Set
                Me("STATUS_CHANGE_STRUCTURE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Додаток MapInfo встановлений некоректно або не існує взагалі.  ")>  _
        Public Property MSG_ERR_MI_UA() As String
            Get
                Return CType(Me("MSG_ERR_MI_UA"),String)
            End Get
            Set
                Me("MSG_ERR_MI_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MapInfo Application incorrectly installed or not installed.")>  _
        Public Property MSG_ERR_MI_EN() As String
            Get
                Return CType(Me("MSG_ERR_MI_EN"),String)
            End Get
            Set
                Me("MSG_ERR_MI_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Продовжити роботу WOR_PACK_NET з базовими функціями упакування?")>  _
        Public Property MSG_ERR_MI_QUE_UA() As String
            Get
                Return CType(Me("MSG_ERR_MI_QUE_UA"),String)
            End Get
            Set
                Me("MSG_ERR_MI_QUE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Continue WOR_PACK_NET with base pack settings?")>  _
        Public Property MSG_ERR_MI_QUE_EN() As String
            Get
                Return CType(Me("MSG_ERR_MI_QUE_EN"),String)
            End Get
            Set
                Me("MSG_ERR_MI_QUE_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Індекс")>  _
        Public Property COL_TABLE_INDEX_UA() As String
            Get
                Return CType(Me("COL_TABLE_INDEX_UA"),String)
            End Get
            Set
                Me("COL_TABLE_INDEX_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Indexed")>  _
        Public Property COL_TABLE_INDEX_EN() As String
            Get
                Return CType(Me("COL_TABLE_INDEX_EN"),String)
            End Get
            Set
                Me("COL_TABLE_INDEX_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Значення по замовчуванню")>  _
        Public Property COL_TABLE_DEFAUL_VAL_UA() As String
            Get
                Return CType(Me("COL_TABLE_DEFAUL_VAL_UA"),String)
            End Get
            Set
                Me("COL_TABLE_DEFAUL_VAL_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Default value")>  _
        Public Property COL_TABLE_DEFAUL_VAL_EN() As String
            Get
                Return CType(Me("COL_TABLE_DEFAUL_VAL_EN"),String)
            End Get
            Set
                Me("COL_TABLE_DEFAUL_VAL_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Об'єкт")>  _
        Public Property COL_TYPE_GRAPHIC_UA() As String
            Get
                Return CType(Me("COL_TYPE_GRAPHIC_UA"),String)
            End Get
            Set
                Me("COL_TYPE_GRAPHIC_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Object")>  _
        Public Property COL_TYPE_GRAPHIC_EN() As String
            Get
                Return CType(Me("COL_TYPE_GRAPHIC_EN"),String)
            End Get
            Set
                Me("COL_TYPE_GRAPHIC_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Час")>  _
        Public Property COL_TYPE_TIME_UA() As String
            Get
                Return CType(Me("COL_TYPE_TIME_UA"),String)
            End Get
            Set
                Me("COL_TYPE_TIME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Time")>  _
        Public Property COL_TYPE_TIME_EN() As String
            Get
                Return CType(Me("COL_TYPE_TIME_EN"),String)
            End Get
            Set
                Me("COL_TYPE_TIME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Дата/Час")>  _
        Public Property COL_TYPE_DATETIME_UA() As String
            Get
                Return CType(Me("COL_TYPE_DATETIME_UA"),String)
            End Get
            Set
                Me("COL_TYPE_DATETIME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Date/Time")>  _
        Public Property COL_TYPE_DATETIME_EN() As String
            Get
                Return CType(Me("COL_TYPE_DATETIME_EN"),String)
            End Get
            Set
                Me("COL_TYPE_DATETIME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("У вказаній папці є файли або підпапки. Під час упакування вони можуть бути перезапис" & _ 
            "ані без попередження! Продовжити упакування у вказану папку?")>  _
        Public Property MSG_FILES_EXISTS_UA() As String
            Get
                Return CType(Me("MSG_FILES_EXISTS_UA"),String)
            End Get
            Set
                Me("MSG_FILES_EXISTS_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("This folder contains files or subfolders. During packing they can be replaced withou"& _ 
            "t warning! Continue packing to this folder?")>  _
        Public Property MSG_FILES_EXISTS_EN() As String
            Get
                Return CType(Me("MSG_FILES_EXISTS_EN"),String)
            End Get
            Set
                Me("MSG_FILES_EXISTS_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Таблиця повинна мати мінімум одне поле!")>  _
        Public Property MSG_STRUCTURE_NOFIELD_UA() As String
            Get
                Return CType(Me("MSG_STRUCTURE_NOFIELD_UA"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_NOFIELD_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Table must have one field minimum!")>  _
        Public Property MSG_STRUCTURE_NOFIELD_EN() As String
            Get
                Return CType(Me("MSG_STRUCTURE_NOFIELD_EN"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_NOFIELD_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Змінити мову ")>  _
        Public Property TBTN_CHANGE_LANG_UA() As String
            Get
                Return CType(Me("TBTN_CHANGE_LANG_UA"),String)
            End Get
            Set
                Me("TBTN_CHANGE_LANG_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Change language")>  _
        Public Property TBTN_CHANGE_LANG_EN() As String
            Get
                Return CType(Me("TBTN_CHANGE_LANG_EN"),String)
            End Get
            Set
                Me("TBTN_CHANGE_LANG_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Упакувати групу робочих наборів")>  _
        Public Property TBTN_BATCH_UA() As String
            Get
                Return CType(Me("TBTN_BATCH_UA"),String)
            End Get
            Set
                Me("TBTN_BATCH_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Batch pack")>  _
        Public Property TBTN_BATCH_EN() As String
            Get
                Return CType(Me("TBTN_BATCH_EN"),String)
            End Get
            Set
                Me("TBTN_BATCH_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Написати листа")>  _
        Public Property TBTN_MAIL_UA() As String
            Get
                Return CType(Me("TBTN_MAIL_UA"),String)
            End Get
            Set
                Me("TBTN_MAIL_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Send Mail")>  _
        Public Property TBTN_MAIL_EN() As String
            Get
                Return CType(Me("TBTN_MAIL_EN"),String)
            End Get
            Set
                Me("TBTN_MAIL_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Закрити")>  _
        Public Property TBTN_EXIT_UA() As String
            Get
                Return CType(Me("TBTN_EXIT_UA"),String)
            End Get
            Set
                Me("TBTN_EXIT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Exit App")>  _
        Public Property TBTN_EXIT_EN() As String
            Get
                Return CType(Me("TBTN_EXIT_EN"),String)
            End Get
            Set
                Me("TBTN_EXIT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Відкрити в окремому вікні")>  _
        Public Property CMNU_OPEN_NEW_WIN_UA() As String
            Get
                Return CType(Me("CMNU_OPEN_NEW_WIN_UA"),String)
            End Get
            Set
                Me("CMNU_OPEN_NEW_WIN_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Open in new window")>  _
        Public Property CMNU_OPEN_NEW_WIN_EN() As String
            Get
                Return CType(Me("CMNU_OPEN_NEW_WIN_EN"),String)
            End Get
            Set
                Me("CMNU_OPEN_NEW_WIN_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Експортувати")>  _
        Public Property CMNU_EXPORT_UA() As String
            Get
                Return CType(Me("CMNU_EXPORT_UA"),String)
            End Get
            Set
                Me("CMNU_EXPORT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Export to...")>  _
        Public Property CMNU_EXPORT_EN() As String
            Get
                Return CType(Me("CMNU_EXPORT_EN"),String)
            End Get
            Set
                Me("CMNU_EXPORT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Список: ")>  _
        Public Property WIN_TABDATA_NAME_UA() As String
            Get
                Return CType(Me("WIN_TABDATA_NAME_UA"),String)
            End Get
            Set
                Me("WIN_TABDATA_NAME_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Table Browser: ")>  _
        Public Property WIN_TABDATA_NAME_EN() As String
            Get
                Return CType(Me("WIN_TABDATA_NAME_EN"),String)
            End Get
            Set
                Me("WIN_TABDATA_NAME_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Експортувати у файл")>  _
        Public Property DLG_EXPORT_TO_UA() As String
            Get
                Return CType(Me("DLG_EXPORT_TO_UA"),String)
            End Get
            Set
                Me("DLG_EXPORT_TO_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Export to ")>  _
        Public Property DLG_EXPORT_TO_EN() As String
            Get
                Return CType(Me("DLG_EXPORT_TO_EN"),String)
            End Get
            Set
                Me("DLG_EXPORT_TO_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("У структуру цієї таблиці внесено зміни, які будуть застосовані після упакування! ")>  _
        Public Property MSG_STRUCTURE_CHANCHED_UA() As String
            Get
                Return CType(Me("MSG_STRUCTURE_CHANCHED_UA"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_CHANCHED_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Structure of this table was changed! Changes will be applied after pack.")>  _
        Public Property MSG_STRUCTURE_CHANCHED_EN() As String
            Get
                Return CType(Me("MSG_STRUCTURE_CHANCHED_EN"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_CHANCHED_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Якщо зараз продовжити, попередні зміни буде втрачено! Продовжити?")>  _
        Public Property MSG_STRUCTURE_CHANGE_CONT_UA() As String
            Get
                Return CType(Me("MSG_STRUCTURE_CHANGE_CONT_UA"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_CHANGE_CONT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("If you click YES, previous changes will be lost! Continue?")>  _
        Public Property MSG_STRUCTURE_CHANGE_CONT_EN() As String
            Get
                Return CType(Me("MSG_STRUCTURE_CHANGE_CONT_EN"),String)
            End Get
            Set
                Me("MSG_STRUCTURE_CHANGE_CONT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть, щоб закрити вікно")>  _
        Public Property BATCH_STATUS_CLOSE_WIN_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_CLOSE_WIN_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_CLOSE_WIN_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Close this window")>  _
        Public Property BATCH_STATUS_CLOSE_WIN_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_CLOSE_WIN_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_CLOSE_WIN_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть, щоб розпочати упакування робочих наборів")>  _
        Public Property BATCH_STATUS_START_PACK_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_START_PACK_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_START_PACK_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Click to start packing")>  _
        Public Property BATCH_STATUS_START_PACK_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_START_PACK_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_START_PACK_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть, щоб вибрати папку для упакування")>  _
        Public Property BATCH_STATUS_SEL_DIR_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_SEL_DIR_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_SEL_DIR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Click to select folder")>  _
        Public Property BATCH_STATUS_SEL_DIR_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_SEL_DIR_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_SEL_DIR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Вкажіть папку для упакування")>  _
        Public Property BATCH_STATUS_SEL_DIR_TO_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_SEL_DIR_TO_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_SEL_DIR_TO_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Specify folder for packing")>  _
        Public Property BATCH_STATUS_SEL_DIR_TO_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_SEL_DIR_TO_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_SEL_DIR_TO_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть, щоб видалити поточний рядок")>  _
        Public Property BATCH_STATUS_DEL_ROW_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_DEL_ROW_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_DEL_ROW_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Delete current row")>  _
        Public Property BATCH_STATUS_DEL_ROW_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_DEL_ROW_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_DEL_ROW_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть, щоб додати новий рядок")>  _
        Public Property BATCH_STATUS_ADD_ROW_UA() As String
            Get
                Return CType(Me("BATCH_STATUS_ADD_ROW_UA"),String)
            End Get
            Set
                Me("BATCH_STATUS_ADD_ROW_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Add new row")>  _
        Public Property BATCH_STATUS_ADD_ROW_EN() As String
            Get
                Return CType(Me("BATCH_STATUS_ADD_ROW_EN"),String)
            End Get
            Set
                Me("BATCH_STATUS_ADD_ROW_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Робочий набір за вказаним шляхом не існує або недоступний")>  _
        Public Property DLG_BATCH_NOWOR_UA() As String
            Get
                Return CType(Me("DLG_BATCH_NOWOR_UA"),String)
            End Get
            Set
                Me("DLG_BATCH_NOWOR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Workspace does not exist or inaccessible!")>  _
        Public Property DLG_BATCH_NOWOR_EN() As String
            Get
                Return CType(Me("DLG_BATCH_NOWOR_EN"),String)
            End Get
            Set
                Me("DLG_BATCH_NOWOR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Не копіювати")>  _
        Public Property BATCH_RASTER_NOCOPY_UA() As String
            Get
                Return CType(Me("BATCH_RASTER_NOCOPY_UA"),String)
            End Get
            Set
                Me("BATCH_RASTER_NOCOPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("No copy")>  _
        Public Property BATCH_RASTER_NOCOPY_EN() As String
            Get
                Return CType(Me("BATCH_RASTER_NOCOPY_EN"),String)
            End Get
            Set
                Me("BATCH_RASTER_NOCOPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Копіювати")>  _
        Public Property BATCH_RASTER_COPY_UA() As String
            Get
                Return CType(Me("BATCH_RASTER_COPY_UA"),String)
            End Get
            Set
                Me("BATCH_RASTER_COPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Copy")>  _
        Public Property BATCH_RASTER_COPY_EN() As String
            Get
                Return CType(Me("BATCH_RASTER_COPY_EN"),String)
            End Get
            Set
                Me("BATCH_RASTER_COPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Копіювати з низькою якістю")>  _
        Public Property BATCH_RASTER_LOWCOPY_UA() As String
            Get
                Return CType(Me("BATCH_RASTER_LOWCOPY_UA"),String)
            End Get
            Set
                Me("BATCH_RASTER_LOWCOPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Copy with low quality")>  _
        Public Property BATCH_RASTER_LOWCOPY_EN() As String
            Get
                Return CType(Me("BATCH_RASTER_LOWCOPY_EN"),String)
            End Get
            Set
                Me("BATCH_RASTER_LOWCOPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Створити 'пусту' копію")>  _
        Public Property BATCH_RASTER_EMPTYCOPY_UA() As String
            Get
                Return CType(Me("BATCH_RASTER_EMPTYCOPY_UA"),String)
            End Get
            Set
                Me("BATCH_RASTER_EMPTYCOPY_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Create 'empty' copy")>  _
        Public Property BATCH_RASTER_EMPTYCOPY_EN() As String
            Get
                Return CType(Me("BATCH_RASTER_EMPTYCOPY_EN"),String)
            End Get
            Set
                Me("BATCH_RASTER_EMPTYCOPY_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Растр")>  _
        Public Property BATCH_GRD_COLRASTER_UA() As String
            Get
                Return CType(Me("BATCH_GRD_COLRASTER_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_COLRASTER_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Raster")>  _
        Public Property BATCH_GRD_COLRASTER_EN() As String
            Get
                Return CType(Me("BATCH_GRD_COLRASTER_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_COLRASTER_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть для копіювання растру")>  _
        Public Property BATCH_GRD_RASTER_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_RASTER_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_RASTER_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Select to copy raster")>  _
        Public Property BATCH_GRD_RASTER_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_RASTER_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_RASTER_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Натисніть для вибору робочого набору")>  _
        Public Property BATCH_GRD_OPEN_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_OPEN_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_OPEN_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Press to select MapInfo Workspace")>  _
        Public Property BATCH_GRD_OPEN_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_OPEN_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_OPEN_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Робочий набір")>  _
        Public Property BATCH_GRD_WOR_UA() As String
            Get
                Return CType(Me("BATCH_GRD_WOR_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_WOR_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("MapInfo Workspace")>  _
        Public Property BATCH_GRD_WOR_EN() As String
            Get
                Return CType(Me("BATCH_GRD_WOR_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_WOR_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Повний шлях до робочого набору")>  _
        Public Property BATCH_GRD_WOR_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_WOR_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_WOR_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Full path to MapInfo Workspace")>  _
        Public Property BATCH_GRD_WOR_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_WOR_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_WOR_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть для копіювання шрифтів")>  _
        Public Property BATCH_GRD_FONT_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_FONT_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_FONT_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Select to copy used fonts")>  _
        Public Property BATCH_GRD_FONT_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_FONT_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_FONT_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Шрифти")>  _
        Public Property BATCH_GRD_FONT_UA() As String
            Get
                Return CType(Me("BATCH_GRD_FONT_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_FONT_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fonts")>  _
        Public Property BATCH_GRD_FONT_EN() As String
            Get
                Return CType(Me("BATCH_GRD_FONT_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_FONT_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть для копіювання PEN-файлу")>  _
        Public Property BATCH_GRD_PEN_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_PEN_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_PEN_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Select to copy PEN-file")>  _
        Public Property BATCH_GRD_PEN_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_PEN_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_PEN_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Виберіть для створення дерева папок")>  _
        Public Property BATCH_GRD_TREE_TIP_UA() As String
            Get
                Return CType(Me("BATCH_GRD_TREE_TIP_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_TREE_TIP_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Select to create folder-tree")>  _
        Public Property BATCH_GRD_TREE_TIP_EN() As String
            Get
                Return CType(Me("BATCH_GRD_TREE_TIP_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_TREE_TIP_EN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Папки")>  _
        Public Property BATCH_GRD_TREE_UA() As String
            Get
                Return CType(Me("BATCH_GRD_TREE_UA"),String)
            End Get
            Set
                Me("BATCH_GRD_TREE_UA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Tree")>  _
        Public Property BATCH_GRD_TREE_EN() As String
            Get
                Return CType(Me("BATCH_GRD_TREE_EN"),String)
            End Get
            Set
                Me("BATCH_GRD_TREE_EN") = value
            End Set
        End Property
    End Class
End Namespace
