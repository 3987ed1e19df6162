' Holds global settings as module fields: per-form code, version and title dictionaries, file
' paths, connection strings and shared connection objects. Most strings are derived from
' ООПТ_МО_Или_Нет, номерГЛР_безООПТ and appVersion as the module initializes, in declaration
' order, so a field may only use fields declared above it. Changing those three inputs changes the
' database name, template names, project name and window title together.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.Odbc

Imports System.Linq

Module mdlПараметры

    'Для нумерации отчетов в целом и по базе
    Public dict_CodesBD As Dictionary(Of String, String)
    ''' <summary>
    ''' Maps each form number to its report code for the base variant. dict_CodesBD above has no
    ''' initializer and stays Nothing until assigned.
    ''' </summary>
    Public dict_CodesBD_Base As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9", "41"}, {"15", "42"}, {"16", "43"}, {"4", "44"}, {"8", "47"}, {"14", "48"}, {"17", "68"}}
    ''' <summary>
    ''' Variant keys are the number, an underscore and the suffix, the same shape номерГЛР takes,
    ''' e.g. "16_МО".
    ''' </summary>
    Public dict_CodesBD_МО As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_МО", "53"}, {"15_МО", "54"}, {"16_МО", "55"}, {"17_МО", "70"}, {"4_МО", "83"}}
    Public dict_CodesBD_ООПТ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_ООПТ", "49"}, {"15_ООПТ", "51"}, {"16_ООПТ", "52"}, {"17_ООПТ", "71"}}
    Public dict_CodesBD_ГЛ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_ГЛ", "75"}, {"15_ГЛ", "76"}, {"16_ГЛ", "77"}, {"17_ГЛ", "78"}}

    'Для нумерации версий отчетов в целом и по базе
    Public dict_Version As Dictionary(Of String, String)
    ''' <summary>
    ''' Keyed exactly like the matching code dictionary, so every form with a code also has a
    ''' version.
    ''' </summary>
    Public dict_Version_Base As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9", "3.1"}, {"15", "3.2"}, {"16", "3.1"}, {"4", "2.0"}, {"8", "3.0"}, {"14", "3.1"}, {"17", "1.1"}}
    Public dict_Version_МО As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_МО", "3.0"}, {"15_МО", "3.0"}, {"16_МО", "3.0"}, {"17_МО", "1.1"}, {"4_МО", "1.0"}}
    Public dict_Version_ООПТ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_ООПТ", "3.0"}, {"15_ООПТ", "3.0"}, {"16_ООПТ", "3.0"}, {"17_ООПТ", "1.1"}}
    Public dict_Version_ГЛ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {{"9_ГЛ", "1.0"}, {"15_ГЛ", "1.0"}, {"16_ГЛ", "1.0"}, {"17_ГЛ", "1.1"}}

    'Заголовки форм
    Public dict_Заголовок As Dictionary(Of String, String)
    ''' <summary>
    ''' Unlike the code and version tables, all four title dictionaries use the bare form number as
    ''' key, so their keys match номерГЛР_безООПТ, not номерГЛР.
    ''' </summary>
    Public dict_Заголовок_Base As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
        {"9", "Сведения об объемах использования лесов"},
        {"15", "Установленные и выполненные мероприятия по воспроизводству лесов и лесоразведению"},
        {"16", "Установленные и выполненные мероприятия по охране и  защите лесов"},
         {"8", "Сведения о расчётной лесосеке"},
         {"14", "Сведения об объектах лесного семеноводства"},
         {"4", "Характеристика лесничества"},
         {"17", "Лесные дороги"}}
    ''' <summary>
    ''' Lists the same forms that the МО code table has.
    ''' </summary>
    Public dict_Заголовок_МО As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
        {"9", "Сведения об объемах использования лесов"},
        {"15", "Установленные и выполненные мероприятия по воспроизводству лесов и лесоразведению"},
        {"16", "Установленные и выполненные мероприятия по охране и  защите лесов"},
         {"17", "Лесные дороги"},
         {"4", "Характеристика лесничества"}}
    Public dict_Заголовок_ООПТ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
        {"9", "Сведения об объемах использования лесов"},
        {"15", "Установленные и выполненные мероприятия по воспроизводству лесов и лесоразведению"},
        {"16", "Установленные и выполненные мероприятия по охране и  защите лесов"},
         {"17", "Лесные дороги"}}
    Public dict_Заголовок_ГЛ As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
    {"9", "Сведения об объемах использования лесов"},
        {"15", "Установленные и выполненные мероприятия по воспроизводству лесов и лесоразведению"},
        {"16", "Установленные и выполненные мероприятия по охране и  защите лесов"},
         {"17", "Лесные дороги"}}

    Public Const m_КнСловаря As Boolean = False

    ''' <summary>
    ''' Part of strBD, appProject and appInfoTech, so changing it renames the expected database
    ''' file.
    ''' </summary>
    Public appVersion As String = "3.1"
    Public accVersionCur As String = ""
    Public accCodeBase As String = ""
    Public СоздаемНовуюВерсию As Boolean = False

    ''' <summary>
    ''' Declared as Object, so the "" comparisons below are late-bound; a suffix such as "МО"
    ''' selects that variant.
    ''' </summary>
    Public ООПТ_МО_Или_Нет As Object = "" 'Чтобы задать тип ГЛР
    Public номерГЛР_безООПТ As String = "16"
    ''' <summary>
    ''' The underscore is added only when a suffix is set, so the base variant gets none.
    ''' </summary>
    Public дефис_ООПТ As String = IIf(ООПТ_МО_Или_Нет = "", "", "_")
    ''' <summary>
    ''' With the empty default this is "16"; with "МО" it becomes "16_МО".
    ''' </summary>
    Public номерГЛР As String = номерГЛР_безООПТ + дефис_ООПТ + ООПТ_МО_Или_Нет
    ''' <summary>
    ''' Defaults give StartupPath\БД_16_ГЛР_3.1.mdb; suffix "ООПТ" gives БД_16_ГЛР_ООПТ_3.1.mdb.
    ''' </summary>
    Public strBD As String = String.Format("{0}\БД_{1}_ГЛР{2}{3}_{4}.mdb", Application.StartupPath, номерГЛР_безООПТ, дефис_ООПТ, ООПТ_МО_Или_Нет, appVersion)

    Public nameFolders() As String = {"АрхивыДляПересылки", "Загрузка", "Шаблоны", "Настройка"}
    Public fileProtocol As String = Application.StartupPath & "\ПротоколЗагрузки.txt"
    Public fileErrors As String = Application.StartupPath & "\ПротоколОшибок.txt"

    Public КодСубъекта As String = ""
    Public КодЛесничества As String = ""

    '=Подключения к мдб, dbaseIV=
    Public conDBF As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" &
        "Data Source='{0}';" & _
        "Extended Properties=dBASE IV;")
    ''' <summary>
    ''' Jet connection string for an .mdb file; '{0}' is a String.Format placeholder for the file
    ''' path.
    ''' </summary>
    Public strConnBD As String = "Provider=Microsoft.Jet.OLEDB.4.0;" &
    "Data Source='{0}';" &
    "Persist Security Info=False;"

    'Объекты подключения
    Public cn As New OleDbConnection
    Public ds As New DataSet

    ''' <summary>
    ''' The default is "16-ГЛР_шаблон_суб.xls"; suffix "МО" gives "16-ГЛР_МО_шаблон_суб.xls".
    ''' </summary>
    Public Shablon_GLR_sub As String = номерГЛР_безООПТ & "-ГЛР_" & IIf(ООПТ_МО_Или_Нет = "", "", ООПТ_МО_Или_Нет & "_") & "шаблон_суб.xls"
    Public Shablon_GLR_lesn As String = номерГЛР_безООПТ & "-ГЛР_" & IIf(ООПТ_МО_Или_Нет = "", "", ООПТ_МО_Или_Нет & "_") & "шаблон_лесн.xls"

    Public myWB As Object = New Object
    Public myWS As Object = New Object
    Public listTables As New List(Of String) From _
                                {"Вход",
                                "ПериодОтчета"}

    Public appProject As String = номерГЛР & "_ГЛР_" & appVersion
    Public strПриказ As String = "Приложение " & номерГЛР_безООПТ & " к приказу Минприроды России от 24.12.2021 №1007"
    ''' <summary>
    ''' Adds a label for each suffix found in номерГЛР: "16" yields "АРМ 16-ГЛР", "16_ООПТ" yields
    ''' "АРМ 16-ГЛР ООПТ".
    ''' </summary>
    Public strНазваниеПр As String = "АРМ " & номерГЛР_безООПТ & "-ГЛР" &
                                         IIf(номерГЛР.Contains("ООПТ"), " ООПТ", "") &
                                         IIf(номерГЛР.Contains("МО"), " МинОбороны", "") &
                                         IIf(номерГЛР.Contains("ГЛ"), " Городские леса", "")
    Public strПояснениеКЗаголовку As String = "для формирования сведений по форме " & номерГЛР_безООПТ & "-ГЛР"
    Public appInfoTech As String = "© ФГБУ «Brinevik», 2025 (версия " & appVersion & ")" & vbNewLine &
        "Информационная поддержка (000) 555-01-23 доб. (00) 000" + vbNewLine


End Module
