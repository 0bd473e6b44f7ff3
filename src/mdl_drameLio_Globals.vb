''' <summary>
''' Every Const here is copied into each calling assembly when that assembly is compiled. Changing a
''' value in welvoNo.dll alone does not reach the scheduler or controller programs, so rebuild them
''' too. The four Public fields at the end are the exception: they are read from this library at run
''' time.
''' </summary>
Public Module mdl_drameLio_Globals
    ''' <summary>
    ''' These four contact strings are independent literals. None is built from another or from a
    ''' shared domain constant, so each must be edited on its own.
    ''' </summary>
    Public Const gcstr_drameLio_WebsiteURL As String = "http://www.vendor.example"
    Public Const gcstr_drameLio_InfoEmailAddress As String = "info@vendor.example"
    Public Const gcstr_drameLio_SaleEmailAddress As String = "sale@vendor.example"
    Public Const gcstr_drameLio_SupportEmailAddress As String = "support@vendor.example"

    ''drameLio System Folder Names and Path Prefix
    Public Const gcstr_drameLioProductionFolder As String = "drameLio Plus"       ''The drameLio Program Execution folder name

    ''' <summary>
    ''' Absolute root with a drive letter, used as written rather than resolved against the program
    ''' folder. The development database, log and manual paths further down write this same root out
    ''' as literal text instead of referring to this name, so moving the root means editing each of
    ''' them as well.
    ''' </summary>
    Public Const gcstr_drameLioDevelopmentResourcesFolderPath As String = "C:\drameLio Development Resources"
    ''' <summary>
    ''' Holds only a file name with its extension and no folder. A lookup by this value alone
    ''' therefore depends on whatever directory the caller searches.
    ''' </summary>
    Public Const gcstr_drameLioLibraryFileName As String = "welvoNo.dll"

    ''' <summary>
    ''' A single path segment with no separators, which callers join to a base folder with a
    ''' backslash. The same text also appears spelled out inside the relative and development
    ''' database paths below and in the two tool folder constants near the end.
    ''' </summary>
    Public Const gcstr_drameLioDbFolderName As String = "Database"

    ''' <summary>
    ''' Base database names without an extension. Adding gcstrAccdb or gcstrMdb needs no extra
    ''' character because each starts with its own dot: gcstr_drameLioPlusDbName &amp; gcstrAccdb
    ''' gives drameLioPlusDB.accdb, the same text as gcstr_drameLioPlusAccdbName.
    ''' </summary>
    Public Const gcstr_drameLioDbName As String = "drameLioDB"
    Public Const gcstr_drameLioPlusDbName As String = "drameLioPlusDB"

    ''' <summary>
    ''' Each extension includes its leading dot, so it is appended straight after a base name.
    ''' Adding another dot would produce a double dot in the file name.
    ''' </summary>
    Public Const gcstrAccdb As String = ".accdb"
    Public Const gcstrMdb As String = ".mdb"
    ''' <summary>
    ''' Spelled out instead of built from gcstr_drameLioDbName and gcstrAccdb, so renaming a
    ''' database means editing these four names as well.
    ''' </summary>
    Public Const gcstr_drameLioAccdbName As String = "drameLioDB.accdb"
    ''' <summary>
    ''' The Mdb and Accdb names differ only in extension. Code that picks one format must use the
    ''' matching name and the matching relative or development path.
    ''' </summary>
    Public Const gcstr_drameLioMdbName As String = "drameLioDB.mdb"
    Public Const gcstr_drameLioPlusAccdbName As String = "drameLioPlusDB.accdb"
    Public Const gcstr_drameLioPlusMdbName As String = "drameLioPlusDB.mdb"

    ''Those three strings are the relative paths for drameLioPlusDB.
    Public Const gcstr_drameLioPlusDbRelativePath As String = "Database\drameLioPlusDB"
    ''' <summary>
    ''' Same text as gcstr_drameLioDbFolderName &amp; "\" &amp; gcstr_drameLioPlusAccdbName, written
    ''' out. It is relative: used alone, Windows resolves it against the current directory, not the
    ''' program folder.
    ''' </summary>
    Public Const gcstr_drameLioPlusDbAccdbPath As String = "Database\drameLioPlusDB.accdb"
    ''' <summary>
    ''' Relative counterpart of the accdb path with the .mdb extension, resolved against the current
    ''' directory in the same way. The folder part is identical, so switching formats means
    ''' switching only the constant.
    ''' </summary>
    Public Const gcstr_drameLioPlusDbMdbPath As String = "Database\drameLioPlusDB.mdb"

    ''Those two strings are for the source direct-in-path of drameLioPlusDB for Development and Debug.
    Public Const gcstr_drameLioPlusDbAccdbDevPath As String = "C:\drameLio Development Resources\Database\drameLioPlusDB.accdb"
    ''' <summary>
    ''' Absolute counterpart of gcstr_drameLioPlusDbMdbPath under the development root. Its tail
    ''' after the root is exactly that relative path, so the two must be kept in step by hand when
    ''' the folder or file name changes.
    ''' </summary>
    Public Const gcstr_drameLioPlusDbMdbDevPath As String = "C:\drameLio Development Resources\Database\drameLioPlusDB.mdb"

    ''' <summary>
    ''' Top-level log folder segment. Only the relative log paths below are built from it; the
    ''' development log paths carry their own copy of Log Files, so renaming this does not reach
    ''' them.
    ''' </summary>
    Public Const gcstr_drameLioLogFolderName As String = "Log Files"
    ''' <summary>
    ''' gcstrSchedulerLog and gcstrSchedulerLogFolderName hold identical text, as do the Controller
    ''' and Alarm pairs, yet they are separate constants. The folder paths below use only the
    ''' FolderName versions, so editing one of these three leaves those paths unchanged.
    ''' </summary>
    Public Const gcstrSchedulerLog As String = "Scheduler Plus Log"
    Public Const gcstrControllerLog As String = "Controller Plus Log"
    Public Const gcstrAlarmLog As String = "Alarm Log"
    Public Const gcstrSchedulerLogFolderName As String = "Scheduler Plus Log"
    Public Const gcstrControllerLogFolderName As String = "Controller Plus Log"
    Public Const gcstrAlarmLogFolderName As String = "Alarm Log"
    ''' <summary>
    ''' File-name prefixes carry no spaces, unlike the folder names above, and no extension. A
    ''' complete log file name therefore still needs gcstrDotTxt added after it.
    ''' </summary>
    Public Const gcstrSchedulerLogFilePrefix As String = "SchedulerPlusLog"
    Public Const gcstrControllerLogFilePrefix As String = "ControllerPlusLog"
    Public Const gcstrAlarmLogFilePrefix As String = "AlarmLog"
    Public Const gcstrDotTxt As String = ".txt"
    ''' <summary>
    ''' Built by compile-time concatenation, so it tracks its parts: Log Files plus a backslash plus
    ''' Scheduler Plus Log gives Log Files\Scheduler Plus Log. It has no leading or trailing
    ''' backslash, so a caller joins it to a base folder with one separator of its own.
    ''' </summary>
    Public Const gcstrSchedulerLogFolderRelativePath As String = gcstr_drameLioLogFolderName + "\" + gcstrSchedulerLogFolderName
    Public Const gcstrControllerLogFolderRelativePath As String = gcstr_drameLioLogFolderName + "\" + gcstrControllerLogFolderName
    Public Const gcstrAlarmLogFolderRelativePath As String = gcstr_drameLioLogFolderName + "\" + gcstrAlarmLogFolderName
    ''' <summary>
    ''' Folder path plus file prefix, ending in the prefix with no separator or extension. It gives
    ''' Log Files\Scheduler Plus Log\SchedulerPlusLog, so a full file name still needs gcstrDotTxt
    ''' on the end.
    ''' </summary>
    Public Const gcstrSchedulerLogPathFileProfix As String = gcstrSchedulerLogFolderRelativePath + "\" + gcstrSchedulerLogFilePrefix
    Public Const gcstrControllerLogPathFileProfix As String = gcstrControllerLogFolderRelativePath + "\" + gcstrControllerLogFilePrefix
    Public Const gcstrAlarmLogPathFileProfix As String = gcstrAlarmLogFolderRelativePath + "\" + gcstrAlarmLogFilePrefix

    ''' <summary>
    ''' These repeat the root of gcstr_drameLioDevelopmentResourcesFolderPath as literal text, so
    ''' changing that constant does not move them.
    ''' </summary>
    Public Const gcstrSchedulerLogDevFolderPath As String = "C:\drameLio Development Resources\Log Files\Scheduler Plus Log"
    Public Const gcstrControllerLogDevFolderPath As String = "C:\drameLio Development Resources\Log Files\Controller Plus Log"
    Public Const gcstrAlarmLogDevFolderPath As String = "C:\drameLio Development Resources\Log Files\Alarm Log"
    ''' <summary>
    ''' Same shape as the relative form but absolute, giving C:\drameLio Development Resources\Log
    ''' Files\Scheduler Plus Log\SchedulerPlusLog. It uses &amp; where the relative constants use +;
    ''' for String operands both concatenate, so the result is the same.
    ''' </summary>
    Public Const gcstrSchedulerLogDevPathFileProfix As String = gcstrSchedulerLogDevFolderPath & "\" & gcstrSchedulerLogFilePrefix
    Public Const gcstrControllerLogDevPathFileProfix As String = gcstrControllerLogDevFolderPath & "\" & gcstrControllerLogFilePrefix
    Public Const gcstrAlarmLogDevPathFileProfix As String = gcstrAlarmLogDevFolderPath & "\" & gcstrAlarmLogFilePrefix

    ''The following folder is for the setup and user manual as well as other required printouts.
    Public Const gcstr_drameLioPlusSetupAndUserManualFolderName As String = "Setup and User Manual"
    ''' <summary>
    ''' The manual file names below write their extension inside the literal rather than appending
    ''' gcstrDotDoc or gcstrDotPdf. Changing these two constants therefore does not change those
    ''' names.
    ''' </summary>
    Public Const gcstrDotDoc As String = ".doc"
    Public Const gcstrDotPdf As String = ".pdf"
    Public Const gcstrUserManualDocFile As String = "drameLio Plus User Manual.doc"
    Public Const gcstrUserManualPdfFile As String = "drameLio Plus User Manual.pdf"
    Public Const gcstrSetupInstructionsDocFile As String = "drameLio Plus Installation and Setup Instructions.doc"
    Public Const gcstrSetupInstructionsPdfFile As String = "drameLio Plus Installation and Setup Instructions.pdf"
    ''' <summary>
    ''' Two segments joined at compile time: Setup and User Manual\drameLio Plus User Manual.doc.
    ''' The spaces stay inside the path text.
    ''' </summary>
    Public Const gcstrUserManualDocFileRelativePath As String = gcstr_drameLioPlusSetupAndUserManualFolderName + "\" + gcstrUserManualDocFile
    Public Const gcstrUserManualPdfFileRelativePath As String = gcstr_drameLioPlusSetupAndUserManualFolderName + "\" + gcstrUserManualPdfFile
    ''' <summary>
    ''' Gives "C:\drameLio Development Resources\Setup and User Manual\drameLio Plus User
    ''' Manual.doc".
    ''' </summary>
    Public Const gcstrUserManualDocFileDevPath As String = "C:\drameLio Development Resources\" + gcstrUserManualDocFileRelativePath
    ''' <summary>
    ''' The development root literal here ends in a backslash, so the relative part is appended
    ''' directly without adding another separator.
    ''' </summary>
    Public Const gcstrUserManualPdfFileDevPath As String = "C:\drameLio Development Resources\" + gcstrUserManualPdfFileRelativePath
    ''' <summary>
    ''' The setup-instruction paths repeat the manual pattern: folder name, one backslash, then the
    ''' file name with its own extension. The Dev versions below put the same literal root in front.
    ''' </summary>
    Public Const gcstrSetupInstructionsDocFileRelativePath As String = gcstr_drameLioPlusSetupAndUserManualFolderName + "\" + gcstrSetupInstructionsDocFile
    Public Const gcstrSetupInstructionsPdfFileRelativePath As String = gcstr_drameLioPlusSetupAndUserManualFolderName + "\" + gcstrSetupInstructionsPdfFile
    Public Const gcstrSetupInstructionsDocFileDevPath As String = "C:\drameLio Development Resources\" + gcstrSetupInstructionsDocFileRelativePath
    Public Const gcstrSetupInstructionsPdfFileDevPath As String = "C:\drameLio Development Resources\" + gcstrSetupInstructionsPdfFileRelativePath

    ''' <summary>
    ''' Folder segment for sound files. gcstrRingtonAudioFileName and the alarm audio names further
    ''' down carry no extension; the two extension constants here supply one, dot included.
    ''' </summary>
    Public Const gcstr_AudioFolderName As String = "Audio Files"
    Public Const gcstrRingtonAudioFileName As String = "BellRingtone"
    Public Const gcstrDotMP3 As String = ".mp3"
    Public Const gcstrDotWAV As String = ".wav"

    ''' <summary>
    ''' A plain folder segment like the other folder names, joined to a base path by the caller. No
    ''' other constant in this module is built from it.
    ''' </summary>
    Public Const gcstr_drameLioImageFolderName As String = "Image Files"

    ''drameLio System - Other constants
    Public Const gcintMaxLogFileDuration As Integer = 12

    ''' <summary>
    ''' Starts with a space, a dash and a space, and ends with a colon and a space. It therefore
    ''' fits between two texts with no further padding, for example a user name on its left and a
    ''' time on its right.
    ''' </summary>
    Public Const gcstrLoginTime As String = " - login time: "

    ''The version code for v4.x                             
    Public Const gcintPurchaseCode As Integer = 1821985             '' \initialCode\Lic_code1
    ''' <summary>
    ''' Purchase, lease and trial codes are three distinct integers, so a single stored value can
    ''' match at most one of them.
    ''' </summary>
    Public Const gcintLeaseCode As Integer = 1012015               '' \initialCode\Lic_code1
    Public Const gcintTrialCode As Integer = 2742012               '' \initialCode\Lic_code1

    ''' <summary>
    ''' gcintLicenseCategoryCode holds the same value as gcintTrialCode, so an equality test against
    ''' one gives the same answer as against the other. The two are not linked, and changing either
    ''' alone ends that equality.
    ''' </summary>
    Public Const gcintLicenseCategoryCode As Integer = 2742012     '' \initialCode\Lic_code1
    ''' <summary>
    ''' Both prefixes end with a colon and a space, so the name is concatenated straight after them.
    ''' The trial statement below is a complete phrase with no name added.
    ''' </summary>
    Public Const gcstrPurchasePrefix As String = "Licensed to: "       '' \initialCode\Lic_code2 (Prefix + Buyer Name)
    Public Const gcstrLeasePrefix As String = "Leased to: "            '' \initialCode\Lic_code2  (Prefix + Lessee Name)
    Public Const gcstrTrialStatement As String = "Trial for a limited period"       '' Statement 
    ''' <summary>
    ''' 186 stays below gcintMaxDaysOfTrial (375), so the default trial length lies inside the
    ''' largest value the limit allows.
    ''' </summary>
    Public Const gcintDaysOfTrial As Integer = 186  '' 6 months
    ''Remainder days before trial period or lease period expiry date. Change the number 20 as (Reminder date - Expiry Date) + 1
    Public Const gcintDaysForReminderBeforeTrialOrLeaseExpiry As Integer = 20
    ''' <summary>
    ''' The trial and lease maximums are separate constants that share 375 with gcintTwelveMonths
    ''' further down. None is built from another, so raising one leaves the others as they were.
    ''' </summary>
    Public Const gcintMaxDaysOfTrial As Integer = 375  '' 12 months plus 2 weeks    

    Public Const gcintMaxDaysOfLease As Integer = 375

    ''' <summary>
    ''' Date text in day/month/year order. Parsing it under a culture that expects the month first
    ''' fails because 31 is not a valid month, so it needs a day-first culture or an exact format
    ''' such as dd/MM/yyyy.
    ''' </summary>
    Public Const gcstrDefaultSystemEndDate As String = "31/12/2099"

    ''' <summary>
    ''' These are whole messages. The two remaining-days messages end with a colon and a space, so
    ''' the day count is appended directly: the trial notice followed by 20 ends in "is: 20".
    ''' </summary>
    Public Const gcstrTrialExpiredOrInvalidMsg As String = "The trial period is expired or invalid."
    Public Const gcstrTrialPeriodRemainingDaysMsg As String = "Notice: the remaining days of Trial period is: "
    Public Const gcstrLeaseExpiredMsg As String = "The Lease period is expired. Please renew or purchase drameLio system."
    Public Const gcstrLeasePeriodRemainingDaysMsg As String = "Notice: the remaining days of Lease period is: "

    ''License information and initial code
    Public Const gcstrDbError As String = "Bell Scheduler DB Error" ''This string is to hide its original and hacking-sensitive statement.

    ''' <summary>
    ''' Table name for the license and activation values. Its column and parameter names are the
    ''' I_Code, B_Code, E_Code, L1_Code and L2_Code constants below.
    ''' </summary>
    Public Const gcstrInitialCodeTblName As String = "InitialCode"
    ''' <summary>
    ''' Stored procedure names are bare identifiers. Putting gcEXECUTE_, which already ends in a
    ''' space, in front gives a command text such as EXECUTE spGetInitialCode, and each name must
    ''' match a stored query in the database exactly.
    ''' </summary>
    Public Const gcspGetInitialCode As String = "spGetInitialCode"
    Public Const gcspUpdateActivationKey As String = "spUpdateICode"
    Public Const gcspUpdateTrialOrLeaseStartDate As String = "spUpdateBCode"
    Public Const gcstrUpdateTrialOrLeasePeriodCode As String = "spUpdateECode"
    Public Const gcspUpdateLicenseCode As String = "spUpdateL1Code"
    Public Const gcspUpdateLicenseStatement As String = "spUpdateL2Code"
    ''' <summary>
    ''' Column names in the initial-code table. Each has a parameter twin below formed by putting in
    ''' before it, so I_Code pairs with inI_Code.
    ''' </summary>
    Public Const gcstrDbActivationKey As String = "I_Code"
    Public Const gcstrTrialOrLeaseStartDate As String = "B_Code"
    Public Const gcstrTrialOrLeasePeriodCode As String = "E_Code"
    Public Const gcstrLicenseCode As String = "L1_Code"
    Public Const gcstrLicenseStatement As String = "L2_Code"
    Public Const gcstrInActivationKey As String = "inI_Code"
    Public Const gcstrInTrialOrLeaseStartDate As String = "inB_Code"
    Public Const gcstrInTrialOrLeasePeriodCode As String = "inE_Code"
    Public Const gcstrInLicenseCode As String = "inL1_Code"
    Public Const gcstrInLicenseStatement As String = "inL2_Code"

    ''School and System Info Table names.
    Public Const gcstrSchoolInfoTblName As String = "SchoolInfo"
    ''' <summary>
    ''' SchoolInfo and SystemInfo are separate table names. The device, relay, mobile alarm and
    ''' default term columns further down sit under the SchoolInfo heading, and the SystemInfo
    ''' procedures are listed separately.
    ''' </summary>
    Public Const gcstrSystemInfoTblName As String = "SystemInfo"

    ''School and System Info Information Table and columns      
    Public Const gcstrYearIndexTblName As String = "YearIndex"
    ''' <summary>
    ''' Column names for the year index and year terms tables, grouped under the heading above.
    ''' Their text must equal the database column names, because a mismatch surfaces only when a
    ''' query runs.
    ''' </summary>
    Public Const gcstrYearNo As String = "Year_No"
    Public Const gcstrDefinedTerms As String = "Defined_Terms"
    Public Const gcstrTemplatedTerms As String = "Templated_Terms"
    Public Const gcstrTemplateName As String = "Template_Name"
    Public Const gcstrTemplateType As String = "Template_Type"
    Public Const gcstrYearTermsTblName As String = "YearTerms"
    Public Const gcstrTermNo As String = "Term_No"
    Public Const gcstrStartDate As String = "Start_Date"
    Public Const gcstrEndDate As String = "End_Date"
    Public Const gcstrUpdateDate As String = "Update_Date"
    Public Const gcstrValidity As String = "Validity"
    ''' <summary>
    ''' Parameter names are in plus the column name without underscores: Start_Date pairs with
    ''' inStartDate and End_Date with inEndDate.
    ''' </summary>
    Public Const gcstrInStartDate As String = "inStartDate"
    Public Const gcstrInEndDate As String = "inEndDate"

    ''In semester holidays
    Public Const gcstrInSemesterHolidayTblName As String = "InSemesterHoliday"
    Public Const gcstrHolidayName As String = "Holiday_Name"
    Public Const gcstrHolidayDate As String = "Holiday_Date"
    Public Const gcstrHolidayYear As String = "Holiday_Year"

    '' ''This Year and Next Year Calendar Table and Columns
    Public Const gcstrYearCalendarTblName As String = "YearCalendar"
    ''' <summary>
    ''' Calendar columns come in Odd and Even pairs (BellPointer, WeekNo, BellAdopted) beside one
    ''' common-year and one leap-year date column. The Odd and Even stored procedures further down
    ''' follow the same split.
    ''' </summary>
    Public Const gcstrDayNo As String = "Day_No"
    Public Const gcstrCommonYearDate As String = "CommonYear_Date"
    Public Const gcstrOddYearBellPointer As String = "OddYear_BellPointer"
    Public Const gcstrOddYearWeekNo As String = "OddYear_WeekNo"
    Public Const gcstrEvenYearBellPointer As String = "EvenYear_BellPointer"
    Public Const gcstrEvenYearWeekNo As String = "EvenYear_WeekNo"
    Public Const gcstrLeapYearDate As String = "LeapYear_Date"
    Public Const gcstrOddYearBellAdopted As String = "OddYear_BellAdopted"
    Public Const gcstrEvenYearBellAdopted As String = "EvenYear_BellAdopted"

    ''These are for Template Day, Template Week and Template Term records' Table and Columns
    Public Const gcstrID As String = "ID"
    ''' <summary>
    ''' ID and Name are column names shared across the template tables. The in-prefixed names
    ''' beneath are the matching parameters under the same rule, so Bell_Settings pairs with
    ''' inBellSettings.
    ''' </summary>
    Public Const gcstrName As String = "Name"
    Public Const gcstrBelldate As String = "Bell_Date"
    Public Const gcstrBellSettings As String = "Bell_Settings"
    Public Const gcstrDayIDs As String = "Day_IDs"
    Public Const gcstrWeekIDs As String = "Week_IDs"
    Public Const gcstrInID As String = "inID"
    Public Const gcstrInName As String = "inName"
    Public Const gcstrInDate As String = "inDate"
    Public Const gcstrInYearNo As String = "inYearNo"
    Public Const gcstrInTermNo As String = "inTermNo"
    Public Const gcstrInSettings As String = "inSettings"
    Public Const gcstrInUpdateDate As String = "inUpdateDate"
    Public Const gcstrInValidity As String = "inValidity"
    Public Const gcstrInBellSettings As String = "inBellSettings"
    Public Const gcstrInDayNo As String = "inDayNo"

    ''' <summary>
    ''' Three template table names, one per template type. gcintTemplateDayMode to
    ''' gcintTemplateTermMode number the same three types 1 to 3 in the same order.
    ''' </summary>
    Public Const gcstrTemplateDayTblName As String = "TemplateDay"
    Public Const gcstrTemplateWeekTblName As String = "TemplateWeek"
    Public Const gcstrTemplateTermTblName As String = "TemplateTerm"
    ''' <summary>
    ''' Bell_Pointer and Settings_Adopted each have an in-parameter twin, following the same naming
    ''' rule as the other template columns.
    ''' </summary>
    Public Const gcstrBellPointer As String = "Bell_Pointer"
    Public Const gcstrInBellPointer As String = "inBellPointer"
    Public Const gcstrSettingsAdopted As String = "Settings_Adopted"
    Public Const gcstrInSettingsAdopted As String = "inSettingsAdopted"

    ''These are for Specific Day Odd record's Table and Columns
    Public Const gcstrSpecificDayOddTblName As String = "SpecificDayOdd"
    ''' <summary>
    ''' The Specific Day data is split into an Odd and an Even table, each with its own procedure
    ''' set further down. Choosing Odd or Even therefore selects both a different table and
    ''' different procedures.
    ''' </summary>
    Public Const gcstrSpecificDayEvenTblName As String = "SpecificDayEven"

    ''' <summary>
    ''' User account table. Its column texts are User_Name and Pass_word, while the parameters are
    ''' inUsername and inPassword, so the in-plus-column rule is not a plain prefix here.
    ''' </summary>
    Public Const gcstrUserAccountTblName As String = "UserAccount"
    Public Const gcstrInUsername As String = "inUsername"
    Public Const gcstrInUserType As String = "inUserType"
    Public Const gcstrInPassword As String = "inPassword"
    Public Const gcstrInCreateDate As String = "inCreateDate"
    Public Const gcstrUsername As String = "User_Name"
    Public Const gcstrUserType As String = "User_Type"
    Public Const gcstrPassword As String = "Pass_word"

    ''SPs for User Account Table
    Public Const gcspGetUser As String = "spGetUser"
    Public Const gcspGetUserByName As String = "spGetUserByName"

    ''Alarm information Table and columns
    Public Const gcstrAlarmTblName As String = "Alarm"
    ''' <summary>
    ''' Alarm columns. IsBell_Alarm and its parameter inIsBellAlarm follow the same in-plus-column
    ''' naming, with the underscore dropped in the parameter.
    ''' </summary>
    Public Const gcstrAlarmName As String = "Alarm_Name"
    Public Const gcstrAlarmPattern As String = "Alarm_Pattern"
    Public Const gcstrIsBellAlarm As String = "IsBell_Alarm"

    Public Const gcstrInAlarmName As String = "inAlarmName"
    Public Const gcstrInAlarmPattern As String = "inAlarmPattern"
    Public Const gcstrInIsBellAlarm As String = "inIsBellAlarm"

    ''Alarm Drill record's information
    Public Const gcstrAlarmDrillsTblName As String = "AlarmDrills"
    ''' <summary>
    ''' Drill columns pair with inDrillDate and inDrillSettings under the same naming rule.
    ''' </summary>
    Public Const gcstrDrillDate As String = "Drill_Date"
    Public Const gcstrDrillSettings As String = "Drill_Settings"
    Public Const gcstrInDrillDate As String = "inDrillDate"
    Public Const gcstrInDrillSettings As String = "inDrillSettings"

    ''SchoolInfo Table's information
    Public Const gcstrBellDeviceType As String = "Bell_Device_Type"
    ''' <summary>
    ''' SchoolInfo columns. Each of the seven has an in-parameter twin listed just below in the same
    ''' order.
    ''' </summary>
    Public Const gcstrAlarmDeviceType As String = "Alarm_Device_Type"
    Public Const gcstrRelayPort As String = "Relay_Port"
    Public Const gcstrSetMobileAlarm As String = "Set_Mobile_Alarm"
    Public Const gcstrVerifyingUser As String = "Verifying_User"
    Public Const gcstrDefaultTermYear As String = "Default_Term_Year"
    Public Const gcstrDefaultTerm As String = "Default_Term"

    Public Const gcstrInBellDeviceType As String = "inBellDeviceType"
    Public Const gcstrInAlarmDeviceType As String = "inAlarmDeviceType"
    Public Const gcstrInRelayPort As String = "inRelayPort"
    Public Const gcstrInSetMobileAlarm As String = "inSetMobileAlarm"
    Public Const gcstrInVerifyingUser As String = "inVerifyingUser"
    Public Const gcstrInDefaultTermYear As String = "inDefaultTermYear"
    Public Const gcstrInDefaultTerm As String = "inDefaultTerm"

    ''USB Relay Devices' COM port.
    Public Const gcstrCOM9 As String = "COM9"
    ''' <summary>
    ''' Serial port names in the form Windows uses. They are fixed texts, so a relay on any other
    ''' port number is matched by none of these three constants.
    ''' </summary>
    Public Const gcstrCOM5 As String = "COM5"
    Public Const gcstrCOM3 As String = "COM3"

    ''Admin Name. It is the default first account created in the software.
    Public Const gcstrAdministratorName As String = "administrator"
    ''' <summary>
    ''' Readable marker text rather than an empty string, so it can be stored and compared like any
    ''' other value.
    ''' </summary>
    Public Const gcstrEmptyNicName As String = "Empty NIC"


    ''Year Information Constants
    Public Const gcspSetCommonYearDatesName As String = "spSetCommonYearDates"
    ''' <summary>
    ''' Year calendar procedures come mostly in Odd and Even pairs, matching the OddYear and
    ''' EvenYear columns of the YearCalendar table.
    ''' </summary>
    Public Const gcspSetLeapYearDates As String = "spSetLeapYearDates"
    Public Const gcspUpdateOddYearPeriodBellPointer As String = "spUpdateOddYearPeriodBellPointer"
    Public Const gcspUpdateEvenYearPeriodBellPointer As String = "spUpdateEvenYearPeriodBellPointer"
    Public Const gcspReplaceOddYearBellPointer As String = "spReplaceOddYearBellPointer"
    Public Const gcspReplaceEvenYearBellPointer As String = "spReplaceEvenYearBellPointer"
    Public Const gcspUpdateOddYearBellPointer As String = "spUpdateOddYearBellPointer"
    Public Const gcspUpdateEvenYearBellPointer As String = "spUpdateEvenYearBellPointer"
    Public Const gcspUpdateOddYearBellPointerInPeriod As String = "spUpdateOddYearBellPointerInPeriod"
    Public Const gcspSetOddYearBellAdopted As String = "spSetOddYearBellAdopted"
    Public Const gcspSetEvenYearBellAdopted As String = "spSetEvenYearBellAdopted"
    Public Const gcspResetAllOddYearBellPointers As String = "spResetAllOddYearBellPointers"
    Public Const gcspResetAllEvenYearBellPointers As String = "spResetAllEvenYearBellPointers"

    ''9 Specific Day tables in Database
    ''Stored Procedures and SQL Statements used for Specific Day Odd Table
    Public Const gcspInitialiseSpecificDayOdd As String = "spInitialiseSpecificDayOdd"
    ''' <summary>
    ''' The Odd set has ten Specific Day procedures: initialise, update, period update, add, delete
    ''' one row, delete all, two readers and two targeted updates.
    ''' </summary>
    Public Const gcspUpdateSpecificDayOdd As String = "spUpdateSpecificDayOdd"
    Public Const gcspUpdatePeriodSpecificDayOdd As String = "spUpdatePeriodSpecificDayOdd"
    Public Const gcspAddSpecificDayOdd As String = "spAddSpecificDayOdd"
    Public Const gcspDeleteRowSpecificDayOdd As String = "spDeleteRowSpecificDayOdd"
    Public Const gcspDeleteAllSpecificDayOdd As String = "spDeleteAllSpecificDayOdd"
    Public Const gcspGetBellStringInSpecificDayOdd As String = "spGetBellStringInSpecificDayOdd"
    Public Const gcspGetRowInSpecificDayOdd As String = "spGetRowInSpecificDayOdd"
    Public Const gcspUpdateSettingsAdoptedInSpecificDayOdd As String = "spUpdateSettingsAdoptedInSpecificDayOdd"
    Public Const gcspUpdateTimetableInSpecificDayOdd As String = "spUpdateTimetableInSpecificDayOdd"

    ''Stored Procedures and SQL Statements used for Specific Day Even Table
    Public Const gcspInitialiseSpecificDayEven As String = "spInitialiseSpecificDayEven"
    ''' <summary>
    ''' The Even set mirrors the Odd set name for name, ten procedures each. Code that handles both
    ''' can switch groups by using the Even name in place of the Odd one.
    ''' </summary>
    Public Const gcspUpdateSpecificDayEven As String = "spUpdateSpecificDayEven"
    Public Const gcspUpdatePeriodSpecificDayEven As String = "spUpdatePeriodSpecificDayEven"
    Public Const gcspAddSpecificDayEven As String = "spAddSpecificDayEven"
    Public Const gcspDeleteRowSpecificDayEven As String = "spDeleteRowSpecificDayEven"
    Public Const gcspDeleteAllSpecificDayEven As String = "spDeleteAllSpecificDayEven"
    Public Const gcspGetBellStringInSpecificDayEven As String = "spGetBellStringInSpecificDayEven"
    Public Const gcspGetRowInSpecificDayEven As String = "spGetRowInSpecificDayEven"
    Public Const gcspUpdateSettingsAdoptedInSpecificDayEven As String = "spUpdateSettingsAdoptedInSpecificDayEven"
    Public Const gcspUpdateTimetableInSpecificDayEven As String = "spUpdateTimetableInSpecificDayEven"

    ''Stored Procedures and SQL Statements used for Template Day, Template Week and Template Term tables
    Public Const gcspAddTemplateDay As String = "spAddTemplateDay"
    ''' <summary>
    ''' Each template table has its own add, update and delete-record procedure, nine names in all
    ''' across day, week and term.
    ''' </summary>
    Public Const gcspUpdateTemplateDay As String = "spUpdateTemplateDay"
    Public Const gcspDeleteTemplateDayRecord As String = "spDeleteTemplateDayRecord"
    Public Const gcspAddTemplateWeek As String = "spAddTemplateWeek"
    Public Const gcspUpdateTemplateWeek As String = "spUpdateTemplateWeek"
    Public Const gcspDeleteTemplateWeekRecord As String = "spDeleteTemplateWeekRecord"
    Public Const gcspAddTemplateTerm As String = "spAddTemplateTerm"
    Public Const gcspUpdateTemplateTerm As String = "spUpdateTemplateTerm"
    Public Const gcspDeleteTemplateTermRecord As String = "spDeleteTemplateTermRecord"

    ''Stored Procedure for Template Applied in Year Index Table
    Public Const gcspUpdateTemplateAppliedInYearIndex As String = "spUpdateTemplateAppliedInYearIndex"

    Public Const gcspGetYearTemplateAppliedAndTerms As String = "spGetYearTemplateAppliedAndTerms"

    ''SPs for User Account Table
    Public Const gcspAddUserAccount As String = "spAddUserAccount"
    ''' <summary>
    ''' Password and user type change through three distinct procedures: each alone or both
    ''' together. Adding and deleting one account are the other two.
    ''' </summary>
    Public Const gcspChangePassword As String = "spChangePassword"
    Public Const gcspChangeUserType As String = "spChangeUserType"
    Public Const gcspChangeUserTypeAndPassword As String = "spChangeUserTypeAndPassword"
    Public Const gcspDeleteOneUserAccount As String = "spDeleteOneUserAccount"

    '' School Info Stored Procedures and SQL Statements 
    Public Const gcspAddSchoolInfo As String = "spAddSchoolInfo"
    Public Const gcspUpdateSchoolInfo As String = "spUpdateSchoolInfo"

    '' SystemInfo Table Stored Procedures and SQL Statements
    Public Const gcspAddSystemInfo As String = "spAddSystemInfo"
    Public Const gcspUpdateSystemInfo As String = "spUpdateSystemInfo"
    Public Const gcspGetSystemInfo As String = "spGetSystemInfo"
    Public Const gcspSetMobileAlarm As String = "spSetMobileAlarm"
    Public Const gcspSetDefaultYearAndTerm As String = "spSetDefaultYearAndTerm"

    ''TermInfo Table Stored Procedures and SQL Statements
    Public Const gcspAddYearTerm As String = "spAddYearTerm"
    ''' <summary>
    ''' Term procedures cover one-term and one-year deletes and Odd and Even term updates. Validity
    ''' resets come both for all terms and for one term, per year kind.
    ''' </summary>
    Public Const gcspUpdateYearTerm As String = "spUpdateYearTerm"
    Public Const gcspDeleteOneYearTerm As String = "spDeleteOneYearTerm"
    Public Const gcspDeleteOneYear As String = "spDeleteOneYear"
    Public Const gcspUpdateOddYearTerm As String = "spUpdateOddYearTerm"
    Public Const gcspUpdateEvenYearTerm As String = "spUpdateEvenYearTerm"
    Public Const gcspResetOddYearTermValidities As String = "spResetOddYearTermValidities"
    Public Const gcspResetEvenYearTermValidities As String = "spResetEvenYearTermValidities"
    Public Const gcspResetOddYearOneTermValidity As String = "spResetOddYearOneTermValidity"
    Public Const gcspResetEvenYearOneTermValidity As String = "spResetEvenYearOneTermValidity"

    ''Stored Procedures for InSemesterHoliday Table
    Public Const gcspAddOneHoliday As String = "spAddOneHoliday"
    ''' <summary>
    ''' Holidays can be deleted by identity or by date, renamed, or removed for old years in one
    ''' call.
    ''' </summary>
    Public Const gcspRenameOneHoliday As String = "spRenameOneHoliday"
    Public Const gcspDeleteOneHoliday As String = "spDeleteOneHoliday"
    Public Const gcspDeleteOneHolidayByDate As String = "spDeleteOneHolidayByDate"
    Public Const gcspDeleteOldYearHolidays As String = "spDeleteOldYearHolidays"

    ''Stored Procedures for Year Index Table
    Public Const gcspAddOneYearInYearIndex As String = "spAddOneYearInYearIndex"
    ''' <summary>
    ''' Year index updates come in separate forms for defined terms, templated terms, both together
    ''' and template info. gcintUpdateDefinedTerms to gcintUpdateTemplateInfo further down number
    ''' similar choices 1 to 5.
    ''' </summary>
    Public Const gcspUpdateYearIndex As String = "spUpdateYearIndex"
    Public Const gcspUpdateDefinedAndTemplatedTermsInYearIndex As String = "spUpdateDefinedAndTemplatedTermsInYearIndex"
    Public Const gcspUpdateDefinedTermsInYearIndex As String = "spUpdateDefinedTermsInYearIndex"
    Public Const gcspUpdateTemplatedTermsInYearIndex As String = "spUpdateTemplatedTermsInYearIndex"
    Public Const gcspGetYearNoInYearIndex As String = "spGetYearNoInYearIndex"
    Public Const gcspUpdateTemplateInfoInYearIndex As String = "spUpdateTemplateInfoInYearIndex"

    Public Const gcspDeleteYearRecordInYearIndex As String = "spDeleteYearRecordInYearIndex"

    ''For both database and the system software
    Public Const gcspGetOddYearRow As String = "spGetOddYearRow"
    ''' <summary>
    ''' Row and bell-pointer readers again come as Odd and Even pairs.
    ''' </summary>
    Public Const gcspGetEvenYearRow As String = "spGetEvenYearRow"
    Public Const gcspGetOddYearBellAdoptedAndPointer As String = "spGetOddYearBellAdoptedAndPointer"
    Public Const gcspGetEvenYearBellAdoptedAndPointer As String = "spGetEvenYearBellAdoptedAndPointer"

    ''Alarm Table - Stored procedures for the Table's data action
    Public Const gcspAddAlarm As String = "spAddAlarm"
    ''' <summary>
    ''' Alarms can be read by ID, all together, or by type. Update and delete exist for a single
    ''' alarm, and the adopted update and the delete also exist by type.
    ''' </summary>
    Public Const gcspGetAlarmByType As String = "spGetAlarmByType"
    Public Const gcspGetAllAlarms As String = "spGetAllAlarms"
    Public Const gcspGetAlarmByID As String = "spGetAlarmByID"
    Public Const gcspUpdateAlarm As String = "spUpdateAlarm"
    Public Const gcspDeleteAlarm As String = "spDeleteAlarm"
    Public Const gcspUpdateAlarmAdoptedByType As String = "spUpdateAlarmAdoptedByType"
    Public Const gcspUpdateOneAlarmAdopted As String = "spUpdateOneAlarmAdopted"
    Public Const gcspDeleteAlarmByType As String = "spDeleteAlarmByType"

    ''Alarm Drills Table - Stored procedures for the Table's data action
    Public Const gcspAddAlarmDrill As String = "spAddAlarmDrill"
    Public Const gcspUpdateAlarmDrill As String = "spUpdateAlarmDrill"
    Public Const gcspUpdateAlarmDrillAdopted As String = "spUpdateAlarmDrillAdopted"
    Public Const gcspGetAlarmDrill As String = "spGetAlarmDrill"
    Public Const gcspGetAlarmDrillByDateAndType As String = "spGetAlarmDrillByDateAndType"
    Public Const gcspGetAlarmDrillSinceTheDate As String = "spGetAlarmDrillSinceTheDate"
    Public Const gcspDeleteAlarmDrill As String = "spDeleteAlarmDrill"

    ''Year Information Constants
    Public Const gcstrCmYear As String = "Common Year"
    ''' <summary>
    ''' Year labels shown as text; no other constant here is built from them.
    ''' </summary>
    Public Const gcstrLpYear As String = "Leap Year"
    Public Const gcstrThisYearText As String = "This Year"
    Public Const gcstrNextYearText As String = "Next Year"
    Public Const gcstrYearDefinedMsg As String = "The year is defined"
    Public Const gcstrYearUndefinedMsg As String = "The year is not defined"
    Public Const gcstrYearIncompleteMsg As String = "The year is incomplete"

    Public Const gcstrSchoolYearText As String = "school year"
    ''' <summary>
    ''' The undefined and partially-defined messages begin with a space, so they are appended
    ''' directly after a year number or label. gcstrIsUndefined does the same after any subject.
    ''' </summary>
    Public Const gcstrSchoolYearUndefined As String = " school year is undefined."
    Public Const gcstrSchoolYearPartiallyDefined As String = " school year is partially defined."
    Public Const gcstrIsUndefined As String = " is undefined."
    Public Const gcstrSelectTermNo As String = "Select or type."

    Public Const gcstrEveryYear As String = "every year"
    ''' <summary>
    ''' gcintEveryYear and gcintYear9K are both 9000 but separate constants. 9000 exceeds the 2099
    ''' in gcstrDefaultSystemEndDate, so it cannot equal any year up to that end date.
    ''' </summary>
    Public Const gcintEveryYear As Integer = 9000
    Public Const gcintYear9K As Integer = 9000
    Public Const gcintYear2K As Integer = 2000

    ''' <summary>
    ''' Four distinct selectors, 1 to 4. None is zero, so an Integer left at its default of 0
    ''' matches none of them.
    ''' </summary>
    Public Const gcintFirst As Integer = 1
    Public Const gcintNext As Integer = 2
    Public Const gcintPrevious As Integer = 3
    Public Const gcintAll As Integer = 4

    ''' <summary>
    ''' Values rise 0, 1, 2 from undefined to fully defined. gcintYearUndefined equals an Integer's
    ''' default value, so an unset status reads as undefined.
    ''' </summary>
    Public Const gcintYearUndefined As Integer = 0
    Public Const gcintYearPartiallyDefined As Integer = 1
    Public Const gcintYearDefined As Integer = 2


    ''' <summary>
    ''' gcintZero, gcintNil, gcintEqual and gcintYearUndefined all hold 0 but are separate
    ''' constants. Changing one leaves the rest at 0.
    ''' </summary>
    Public Const gcintZero As Integer = 0
    Public Const gcintOne As Integer = 1
    Public Const gcintTwo As Integer = 2
    Public Const gcintFive As Integer = 5
    Public Const gcintTen As Integer = 10

    ''' <summary>
    ''' gcstrMinusOne is the text form of gcintNegativeOne, for comparison with values held as
    ''' strings. The two are not linked, so they must be changed together.
    ''' </summary>
    Public Const gcintNegativeOne As Integer = -1
    Public Const gcstrMinusOne As String = "-1"

    ''' <summary>
    ''' gcintNull and gclngNull are the number -1, not Nothing. An Integer or Long cannot hold
    ''' Nothing: assigning Nothing to one gives 0, which equals gcintNil instead.
    ''' </summary>
    Public Const gcintNil As Integer = 0
    Public Const gcintNull As Integer = -1
    Public Const gclngNull As Long = -1

    Public Const gcintNegativeTwo As Integer = -2

    ''' <summary>
    ''' Comparison result codes 0 to 4. They do not follow the sign convention of String.Compare or
    ''' CompareTo, where less-than is negative, so gcintLessThan (1) must not be tested against
    ''' those results.
    ''' </summary>
    Public Const gcintEqual As Integer = 0
    Public Const gcintLessThan As Integer = 1
    Public Const gcintNotLessThan As Integer = 2
    Public Const gcintGreaterThan As Integer = 3
    Public Const gcintNotGreaterThan As Integer = 4

    ''' <summary>
    ''' A bell pointer of -1 marks a pointer not yet set and 0 an individually set day. These equal
    ''' gcintInitialMode and gcintSpecificDayMode below, while the template modes use 1 to 3.
    ''' </summary>
    Public Const gcintBellPointerInitialValue As Integer = -1
    Public Const gcintBellPointerIndividualDayValue As Integer = 0

    ''Bell mode selection numbers       
    Public Const gcintTemplateDayMode As Integer = 1
    ''' <summary>
    ''' Template modes are 1 to 3 in day, week, term order, specific day is 0 and the initial state
    ''' is -1. Among these values, only the template modes are positive.
    ''' </summary>
    Public Const gcintTemplateWeekMode As Integer = 2
    Public Const gcintTemplateTermMode As Integer = 3
    Public Const gcintSpecificDayMode As Integer = 0
    Public Const gcintInitialMode As Integer = -1

    ''Bell length
    Public Const gcintMaxDayBellStringLength As Integer = 15000

    ''Term numbers in a year
    Public Const gcintMinTermTotal As Integer = 1
    Public Const gcintMaxTermTotal As Integer = 12
    Public Const gcintDefaultTermTotal As Integer = 4        ''2nd ver2.4

    ''The string length for the Bell Settings gcintMaxDaybell
    Public Const gcintDayBellSettingsStringMaxLength As Integer = 5000

    ''The bell Title max number of character.
    Public Const gcintBellTitleMaxLength As Integer = 25

    ''Template Name Length
    Public Const gcintTemplateNameMaxLength As Integer = 30

    ''' <summary>
    ''' Evaluated at compile time: 7 * 4 = 28, plus 4 is 32, and 32 * 5 is 160 characters.
    ''' </summary>
    Public Const gcintTemplateTermWeekIDsLength As Integer = 5 * (7 * 4 + 4)    '160

    ''Single bell resource 
    Public Const gcintMaxBellsPerDay As Integer = 300
    ''' <summary>
    ''' 1440 is 24 * 60 minutes and 1800 is 30 * 60 seconds. 59 is the largest second value in a
    ''' minute, since seconds run 0 to 59.
    ''' </summary>
    Public Const gcintMinNumOfMultiBells As Integer = 1
    Public Const gcint1440Minutes As Integer = 1440
    Public Const gcint59Seconds As Integer = 59
    Public Const gcint1800SecondsInHalfHour As Integer = 1800


    ''' <summary>
    ''' gcintTotalMinutesPerDay and gcint1440Minutes are the same number, 24 * 60, held in two
    ''' independent constants.
    ''' </summary>
    Public Const gcintTotalHoursPerDay As Integer = 24
    Public Const gcintTotalMinutesPerDay As Integer = 1440

    ''Data Updating Status
    Public Const gcintUntouchedData As Integer = 0
    ''' <summary>
    ''' Status values 0 to 4 for one piece of data. Untouched is 0, the default of an Integer, so a
    ''' status never assigned reads as untouched.
    ''' </summary>
    Public Const gcintNewData As Integer = 1
    Public Const gcintUpdatedData As Integer = 2
    Public Const gcintDeletedData As Integer = 3
    Public Const gcintRestoredData As Integer = 4

    ''Updating Status.
    Public Const gcintNew As Integer = 1
    ''' <summary>
    ''' gcintNew and gcintUpdate reuse the numbers of gcintNewData (1) and gcintUpdatedData (2), and
    ''' gcintNoChange equals gcintUntouchedData (0), so values from either set compare equal. -1
    ''' marks the initialised state, outside the data status range.
    ''' </summary>
    Public Const gcintUpdate As Integer = 2
    Public Const gcintNoChange As Integer = 0
    Public Const gcintInitialised As Integer = -1

    ''Updating Status.
    Public Const gcintUpdateDefinedTerms As Integer = 1
    ''' <summary>
    ''' Five distinct update selectors, 1 to 5. None is 0, so an unassigned Integer selects none of
    ''' them.
    ''' </summary>
    Public Const gcintUpdateDefinedAndTemplatedTerms As Integer = 2
    Public Const gcintDeleteTermsAndTemplate As Integer = 3
    Public Const gcintUpdateTermplatedTerms As Integer = 4
    Public Const gcintUpdateTemplateInfo As Integer = 5

    ''Text in drop-down list
    Public Const gcstrTemplateDay As String = "Template Day"
    ''' <summary>
    ''' Comparing a chosen list item with these texts is an exact, case-sensitive match under the
    ''' default binary comparison, so changing a text here changes what matches.
    ''' </summary>
    Public Const gcstrTemplateWeek As String = "Template Week"
    Public Const gcstrTemplateTerm As String = "Template Term"
    Public Const gcstrSelectATemplateTypeText As String = "Select a template type."
    Public Const gcstrInputTemplateName As String = "Input a template name."
    Public Const gcstrInputOrSelectTemplateName As String = "Input or select a template name."
    Public Const gcstrSelectTemplateDayName As String = "Select a template day name."
    Public Const gcstrSelectTemplateWeekName As String = "Select a template week name."

    ''Bell Special Setting Form
    Public Const gcstrConfirmNoSchoolBellDay As String = "Confirm No School Bell Day"
    ''' <summary>
    ''' Button and label texts. gcstrTermsDefinedInYear and gcstrTerm_ end with a space, so a number
    ''' is appended directly: gcstrTerm_ &amp; 2 gives Term 2.
    ''' </summary>
    Public Const gcstrShowDetailsArrow As String = "Details -->"
    Public Const gcstrRenameAs As String = "Rename As"
    Public Const gcstrSaveAs As String = "Save As"
    Public Const gcstrCreate As String = "Create"
    Public Const gcstrShowSettings As String = "Show Settings"
    Public Const gcstrTermsDefinedInYear As String = "Terms Defined in Year "
    Public Const gcstrNoSchoolBellDay As String = "No school bell day"
    Public Const gcstrDayBellSpecialSettings As String = "Special Settings"
    Public Const gcstrTerm_ As String = "Term "

    ''SQL statement starter
    Public Const gcEXECUTE_ As String = "EXECUTE "

    ''The use of Windows message WM_COPYDATA is for the additional USB devices detection purpose.
    Public Const WM_COPYDATA = &H4A

    ''Window names for use in using W API to send messages to them.
    Public Const gcstrBellControllerWindowName As String = "drameLio - Controller"
    ''' <summary>
    ''' A window lookup by title matches the whole caption. Each string must therefore equal the
    ''' other program's window title character for character, and each Plus caption differs from its
    ''' plain one only by the trailing Plus.
    ''' </summary>
    Public Const gcstrBellControllerPlusWindowName As String = "drameLio - Controller Plus"
    Public Const gcstrBellSchedulerWindowName As String = "drameLio - Scheduler"
    Public Const gcstrBellSchedulerPlusWindowName As String = "drameLio - Scheduler Plus"

    ''MAC Address
    Public Const gcstrNilMACAddress As String = "MAC Address Nil"

    ''Relay setting
    Public Const gcstrZero As String = "0"
    Public Const gcstrInstructor1 As String = "11"

    ''Bell Program Status Code for coordination between the bell scheduler and bell controller programs
    ''Bell Controller Program code         
    Public Const gcintNoUpdateRequested As Integer = 0      ''The bell scheduler has not sent the update request.
    ''' <summary>
    ''' Update requests are numbered 1 to 5 and status reports 10 to 21, so the two kinds never
    ''' share a value and one Integer can carry either.
    ''' </summary>
    Public Const gcintUpdateBellTimetable As Integer = 1
    Public Const gcintUpdateAlarmName As Integer = 2
    Public Const gcintUpdateAlarmData As Integer = 3
    Public Const gcintUpdateDrillData As Integer = 4
    Public Const gcintUpdateSystemInfo As Integer = 5

    ''' <summary>
    ''' Values 10 to 15 describe the bell, 16 and 17 the program's state, and 18 to 20 connection
    ''' loss. 20 is its own code for both losses together, not 18 plus 19.
    ''' </summary>
    Public Const gcintBellIsWorking As Integer = 10
    Public Const gcintBellSettingsUpdated As Integer = 11
    Public Const gcintBellStarted As Integer = 12
    Public Const gcintBellStoped As Integer = 13
    Public Const gcintBellPaused As Integer = 14
    Public Const gcintBellResumed As Integer = 15

    Public Const gcintOperationIsTerminating As Integer = 16
    Public Const gcintOperationIsStandby As Integer = 17

    Public Const gcintNoDatabaseConnection As Integer = 18
    Public Const gcintNoBellDeviceConnection As Integer = 19
    Public Const gcintNoBellDeviceAndDatabaseConnection As Integer = 20

    Public Const gcintUpdateBellSettingsFailed As Integer = 21

    ''' <summary>
    ''' Status texts for display; each already ends in a full stop.
    ''' </summary>
    Public Const gcstrMsgDeviceNotConnected As String = "Bell device is not connected."
    Public Const gcstrMsgDeviceConnected As String = "Bell device is connected."
    Public Const gcstrMsgDatabaseNotConnected As String = "Database is not connected."
    Public Const gcstrMsgDatabaseConnected As String = "Database is connected."
    Public Const gcstrMsgOperationStandby As String = "Operation is standby."
    Public Const gcstrMsgOperationPaused As String = "Operation has been paused."
    Public Const gcstrMsgBellUpdated As String = "Bell Settings has been updated."
    Public Const gcstrMsgInstantRingingStarted As String = "Instant bell is ringing."
    Public Const gcstrMsgInstantRingingStopped As String = "Instant bell was stopped."
    Public Const gcstrMsgProgramWorking As String = "Bell Controller program is working."
    Public Const gcstrMsgProgramTerminating As String = "Bell Controller program is terminating."
    Public Const gcstrMsgProgramDoneAsInstructed As String = "Bell Controller program has performed the instruction."

    ''Direction Port Commands
    Public Const WM_USER As Long = &H400             '' &H0400
    ''' <summary>
    ''' WM_USER is the Windows base for private message numbers, 1024. It is Long, while the two
    ''' derived constants are Integer, which holds both sums: 1024 + 100 = 1124 and 1024 + 101 =
    ''' 1125, &amp;H465.
    ''' </summary>
    Public Const WM_EASYUSB_INT As Integer = WM_USER + 100         '' &H464
    Public Const WM_EASYUSB_DEVICE_DETECT As Integer = WM_USER + 101

    ''' <summary>
    ''' The Windows-side values and the application's own values form equal pairs, 3 and 0, but are
    ''' separate constants. A comparison gives the same result with either member of a pair only
    ''' while both keep the same number.
    ''' </summary>
    Public Const EasyUSB_DEVICE_ARRIVAL As Integer = &H3      ''Actually Windows message wParam for device arrival
    Public Const USB_Relay_Plug_In As Integer = 3             ''Value defined in this application for USB relay port being plugged in.

    Public Const EasyUSB_DEVICE_REMOVE As Integer = &H0       ''Actually Windows message wParam for device removal
    Public Const USB_Relay_Plug_Out As Integer = 0            ''Value defined in this application to be used for USB relay port being plugged out.

    '' Verifying information
    Public Const gcstrAdministrator As String = "administrator"

    '' System Management 
    Public Const gcintMaxAdminLoginAttempts As Integer = 3     ''It is for Administrator account only.
    Public Const gcintMaxLoginAttempts As Integer = 5          ''It is for other user accounts.

    Public Const gcintMaxUserAccounts As Integer = 10
    ''The minimum size constants of String username and password
    Public Const gcintMiniUsernameSize As Integer = 2      '' 020815 min 2 characters
    Public Const gcintMiniPasswordSize As Integer = 4      '' 040815 min 4 characters
    ''The maximum size constants of String username and password
    Public Const gcintMaxUsernameSize As Integer = 30      ''020815 max 30 characters
    Public Const gcintMaxPasswordSize As Integer = 30      '' 040815 max 30 characters

    ''This constant defines the first close time in the Scheduler Plus - Software Update System
    Public Const gcstr1stNoticeTime As String = " 11:58:00 PM"

    ''The following three equal times are used to subtract from 23:58:00 PM.
    Public Const gcstr120000AM As String = " 12:00:00 AM"
    ''' <summary>
    ''' These times all fall in the last two minutes before midnight, from 11:58:58 PM to 11:59:59
    ''' PM, while gcstr120000AM just above is midnight at the start of a day, not noon. Each begins
    ''' with a space to follow a date-only text, and the 12-hour form parses only under a culture
    ''' that accepts AM and PM.
    ''' </summary>
    Public Const gcstr115959PM As String = " 11:59:59 PM"
    Public Const gcstr115950PM As String = " 11:59:50 PM"
    Public Const gcstr115940PM As String = " 11:59:40 PM"
    Public Const gcstr115910PM As String = " 11:59:10 PM"
    Public Const gcstr115902PM As String = " 11:59:02 PM"
    Public Const gcstr115901PM As String = " 11:59:01 PM"
    Public Const gcstr115900PM As String = " 11:59:00 PM"
    Public Const gcstr115858PM As String = " 11:58:58 PM"

    ''This constant defines the program closing time intervals in the Scheduler Plus - Software Update System
    Public Const gclng60KMiliSeconds As Long = 60000        ''Total Millisecond for 60 seconds.
    Public Const gclng120KMiliSeconds As Long = 120000      ''Total MilliSecond for 120 seconds.

    ''These constants define the program closing notice messages in the Scheduler Plus - Software Update System
    Public Const gcstr1MinNotice As String = "The Bell Scheduler program will close in 1 minute for data update. Please save your work right now."
    ''' <summary>
    ''' The one- and two-minute notices match gclng60KMiliSeconds and gclng120KMiliSeconds. Changing
    ''' an interval without its matching text makes the notice state the wrong time.
    ''' </summary>
    Public Const gcstr2MinNotice As String = "The Bell Scheduler program will close in 2 minutes for data update. Please save your work now."
    Public Const gcstrInstantCloseNotice As String = "The Bell Scheduler program is closing for data update."

    ''Delay times
    Public Const gcint1K As Integer = 1000          ' 1 second
    ''' <summary>
    ''' Millisecond values: gcint300K and gcint5Min are both 300000 (5 * 60 * 1000), and gcint600K
    ''' and gcint10Min are both 600000. The largest, 600000, is far under the Integer limit of
    ''' 2147483647.
    ''' </summary>
    Public Const gcint2K As Integer = 2000          ' 2 seconds
    Public Const gcint3K As Integer = 3000          ' 3 seconds
    Public Const gcint5K As Integer = 5000          ' 5 seconds
    Public Const gcint60K As Integer = 60000        ' 60 seconds
    Public Const gcint300K As Integer = 300000      ' 5 Minutes in milliseconds
    Public Const gcint5Min As Integer = 300000      ' 5 Minutes
    Public Const gcint600K As Integer = 600000      ' 10 minutes in milliseconds
    Public Const gcint10Min As Integer = 600000     ' 10 Minutes
    ''' <summary>
    ''' These three are in seconds, not milliseconds: 60, 60 * 60 = 3600 and 24 * 3600 = 86400.
    ''' Passing one where milliseconds are expected makes the wait a thousand times shorter.
    ''' </summary>
    Public Const gcint60 As Integer = 60            ' 60 seconds
    Public Const gcint3K6 As Integer = 3600         ' 1 hour in seconds
    Public Const gcint1DaySeconds As Integer = 86400    '' 1 day in seconds

    Public Const gcintOneSecDelay As Integer = -1  ''Trigger negative gcint1K after 1 second
    Public Const gcintTwoSecDelay As Integer = -2  ''trigger negative gcint1K after 2 seconds
    Public Const gcintFiveSecDelay As Integer = -5
    Public Const gcintNineSecDelay As Integer = -9

    '' Bell Schedule Server's IP address
    Public Const gcstrIPforLocalhost As String = "127.0.0.1"    '' Can be changed

    '' Alarm names
    Public Const gcstrFireAlarm As String = "Fire Alarm"
    ''' <summary>
    ''' These display names contain spaces, while the matching audio file names below use hyphens
    ''' and have no extension, to be completed with gcstrDotMP3 or gcstrDotWAV.
    ''' </summary>
    Public Const gcstrLockdownAlarm As String = "Lockdown Alarm"

    '' Audio Alarm names
    Public Const gcstrFireAlarmAudioFileName As String = "Fire-Alarm"
    Public Const gcstrLockdownAlarmAudioFileName As String = "Lockdown-Alarm"

    '' Specific alarm mode.
    Public Const gcstrFire As String = "Fire"
    Public Const gcstrLockdown As String = "Lockdown"
    Public Const gcstrAllClearName As String = "All Clear"
    ''' <summary>
    ''' gcstrAllClearName and gcstrAllClear both hold All Clear and are independent.
    ''' gcstrAllClearDefault adds a bracketed suffix, so an equality test against either of the
    ''' other two does not match it.
    ''' </summary>
    Public Const gcstrAllClear As String = "All Clear"
    Public Const gcstrAllClearDefault As String = "All Clear (no signal)"
    Public Const gcstrStopAlarm As String = "Stop Alarm"

    ''' <summary>
    ''' 3 equals 1 + 2, the values of the two single devices. The three texts below label the same
    ''' three choices in the same order.
    ''' </summary>
    Public Const gcintBellOnly As Integer = 1
    Public Const gcintSpeakerOnly As Integer = 2
    Public Const gcintBellAndSpeaker As Integer = 3
    Public Const gcstrBellText As String = "Electric Bell"
    Public Const gcstrSpeakerText As String = "Audio Speaker"
    Public Const gcstrBellAndSpeakerText As String = "Bell & Speaker"

    ''' <summary>
    ''' User type numbers 1 to 3. None is 0, so an unset Integer matches no user type.
    ''' </summary>
    Public Const gcintcstNormalUser As Integer = 1
    Public Const gcintcstAlarmUser As Integer = 2
    Public Const gcintcstSuperUser As Integer = 3

    ''' <summary>
    ''' Durations in seconds, not milliseconds. For a timer interval multiply by 1000: 60 becomes
    ''' 60000, equal to gclng60KMiliSeconds.
    ''' </summary>
    Public Const gcintDrillBellDurationWithAudioAlarmInSec As Integer = 60
    Public Const gcintAllClearBellDurationWithAudioAlarmInSec As Integer = 10

    '' 200815 Registry information
    Public Const gcstriBellRegKey As String = "Elmelia"
    ''' <summary>
    ''' The absolute path below is HKEY_LOCAL_MACHINE\SOFTWARE\ followed by the root key name. The
    ''' relative one omits the hive, which suits registry calls that already start from the local
    ''' machine hive.
    ''' </summary>
    Public Const gcstrRegistryEntrySoftwareKey As String = "SOFTWARE"

    Public Const gcstrRegistryLocalMachinePath As String = "HKEY_LOCAL_MACHINE\"
    Public Const gcstrRegistryEntryAbsoluteSoftwarePath As String = gcstrRegistryLocalMachinePath + gcstrRegistryEntrySoftwareKey
    Public Const gcstrRegistryEntryAbsoluteRootPath As String = gcstrRegistryEntryAbsoluteSoftwarePath + "\" + gcstriBellRegKey
    ''' <summary>
    ''' The Path constants built from these names end with the value name: SOFTWARE, the root key,
    ''' then dotVersion or dotData, each joined by a backslash.
    ''' </summary>
    Public Const gcstrLicenseVersionRegEntryName As String = "dotVersion"
    ''' <summary>
    ''' Stored as text. The v. prefix stops it from parsing with System.Version, so it can only be
    ''' compared as a string.
    ''' </summary>
    Public Const gcstrLicenseVersionCodeForTrial As String = "v.5.1.2"

    Public Const gcstrStartDateRegEntryName As String = "dotData"

    Public Const gcstrRegistryEntryRootRelativePath As String = gcstrRegistryEntrySoftwareKey + "\" + gcstriBellRegKey
    Public Const gcstrLicenseVersionRegEntryPath As String = gcstrRegistryEntryRootRelativePath + "\" + gcstrLicenseVersionRegEntryName
    Public Const gcstrStartDateRegEntryPath As String = gcstrRegistryEntryRootRelativePath + "\" + gcstrStartDateRegEntryName

    '' Activation code variable names for registry entries.
    Public Const gcstrTrialCode As String = "TrialCode"
    ''' <summary>
    ''' Registry value names for the activation entries; their text differs from the database column
    ''' names I_Code and the others listed earlier.
    ''' </summary>
    Public Const gcstrActivationKey As String = "ActivationKey"

    ''These are some strings used to construct the basic activation code.
    Public Const gcstrCpuIdPrefix As String = "E"
    ''' <summary>
    ''' Single-character markers; wrapping a value between a prefix and its suffix adds two
    ''' characters to it.
    ''' </summary>
    Public Const gcstrCpuIdSuffix As String = "F"
    Public Const gcstrSNPrefix As String = "S"
    Public Const gcstrSNSuffix As String = "N"

    Public Const gcstrDbKeyforEnDecrypt As String = "YOUR_DB_ENCRYPTION_KEY"
    Public Const gcstrRegKeyforEnDecrypt As String = "YOUR_REG_ENCRYPTION_KEY"


    ''Error Message for Class ReadWriteRegistry.vb
    Public Const gcstrRegistryInfo_New_Exception As String = "Exception Code 1: "
    ''' <summary>
    ''' Exception prefixes end with a colon and a space, so an exception message can follow
    ''' directly. No two exception strings in this module share a number.
    ''' </summary>
    Public Const gcstrRegistryInfo_CheckRegistryValue_Exception As String = "Exception Code 2: "
    Public Const gcstrRegistryInfo_SetEntryNameAndValue_Exception As String = "Exception Code 3: "
    Public Const gcstrRegistryInfo_SetlicenseVersionCodeInReg_Exception As String = "Exception Code 4: "
    Public Const gcstrRegistryInfo_SetStartDateCodeInReg_Exception As String = "Exception Code 5: "
    Public Const gcstrRegistryInfo_GetRegistryValue_Exception As String = "Exception Code 6: "
    Public Const gcstrRegistryInfo_CreateSubKeyAndSetValue_Exception As String = "Exception Code 7: "
    Public Const gcstrRegistryInfo_UpdateActivationKeyWithNicNameInDb_Exception As String = "Exception Code 8: "
    Public Const gcstrRegistryInfo_GetStartDateValue_Exception As String = "Exception Code 9: "

    ''Error message
    Public Const gcstrRegistryInfo_VersionEntryNotFound As String = "Error Code 101"
    ''' <summary>
    ''' Error codes have no trailing colon and stand alone. 101 to 105 cover registry entries and
    ''' keys that were not found or could not be opened.
    ''' </summary>
    Public Const gcstrRegistryInfo_StartDateEntryNotFound As String = "Error Code 102"
    Public Const gcstrRegistryInfo_drameLioRegRootKeyNotFound As String = "Error Code 103"
    Public Const gcstrRegistryInfo_GetRegAccessPermissionFailed As String = "Error Code 104"
    Public Const gcstrRegistryInfo_OpenRegiBellRegRootKeyFailed As String = "Error Code 105"

    ''Error Messages for Class InitialCode.vb (previously called LicenseActivationInfo.vb)
    Public Const gcstrInitialCode_SaveStartDateInDB_Exception As String = "Exception Code 10: "
    Public Const gcstrInitialCode_CheckDatabase_Exception As String = "Exception Code 11: "
    Public Const gcstrInitialCode_RetrieveInitialCode_Exception As String = "Exception Code 12: "
    Public Const gcstrInitialCode_SaveProductKeyInDB_Exception As String = "Exception Code 13: "


    ''Error msgs for Class clsEncryptDecrypt.vb
    Public Const gcstrEnDecrypt_New_Exception As String = "Exception Code 15: "
    ''' <summary>
    ''' Encrypt and decrypt prefixes come in pairs, 16 to 27, one pair per kind of value, after the
    ''' constructor's 15.
    ''' </summary>
    Public Const gcstrEnDecrypt_EncryptDate_Exception As String = "Exception Code 16: "
    Public Const gcstrEnDecrypt_DecryptDateText_Exception As String = "Exception Code 17: "
    Public Const gcstrEnDecrypt_EncryptActivationKey_Exception As String = "Exception Code 18: "
    Public Const gcstrEnDecrypt_DecryptActivationKey_Exception As String = "Exception Code 19: "
    Public Const gcstrEnDecrypt_EncryptPeriodNumber_Exception As String = "Exception Code 20: "
    Public Const gcstrEnDecrypt_DecryptPeriodNumber_Exception As String = "Exception Code 21: "
    Public Const gcstrEnDecrypt_EncryptLicenseCode_Exception As String = "Exception Code 22: "
    Public Const gcstrEnDecrypt_DecryptLicenseCode_Exception As String = "Exception Code 23: "
    Public Const gcstrEnDecrypt_EncryptStatementName_Exception As String = "Exception Code 24: "
    Public Const gcstrEnDecrypt_DecryptStatementCode_Exception As String = "Exception Code 25: "
    Public Const gcstrEnDecrypt_EncryptText_Exception As String = "Exception Code 26: "
    Public Const gcstrEnDecrypt_DecryptText_Exception As String = "Exception Code 27: "

    ''Error codes and msgs for the class LicenseAndActiviationInfo.vb
    Public Const gcstrLicenseAndActivationInfo_New_Exception As String = "Exception Code 30: "
    ''' <summary>
    ''' Codes 30 to 43 run one per method of the license class, in the order of the constant names.
    ''' </summary>
    Public Const gcstrLicenseAndActivationInfo_GetInitialCode_Exception As String = "Exception Code 31: "
    Public Const gcstrLicenseAndActivationInfo_TrialOrLeaseRemainingDays_Exception As String = "Exception Code 32: "
    Public Const gcstrLicenseAndActivationInfo_GetTrialLeaseStartDate_Exception As String = "Exception Code 33: "
    Public Const gcstrLicenseAndActivationInfo_GetLicenseStatement_Exception As String = "Exception Code 34: "
    Public Const gcstrLicenseAndActivationInfo_ValidateActivationKey_Exception As String = "Exception Code 35: "
    Public Const gcstrLicenseAndActivationInfo_IsFirstTimeTrial__Exception As String = "Exception Code 36: "
    Public Const gcstrLicenseAndActivationInfo_Verification_Exception As String = "Exception Code 37: "
    Public Const gcstrLicenseAndActivationInfo_ValidateTrialSettingsInRegAndDB_Exception As String = "Exception Code 38: "
    Public Const gcstrLicenseAndActivationInfo_RegisterTrialDataInReg_Exception As String = "Exception Code 39: "
    Public Const gcstrLicenseAndActivationInfo_SetTrialDataInRegAndDB_Exception As String = "Exception Code 40: "
    Public Const gcstrLicenseAndActivationInfo_ResetLeaseStartDateInDbIfRequired_Exception As String = "Exception Code 41: "
    Public Const gcstrLicenseAndActivationInfo_GetHostNicName_Exception As String = "Exception Code 42: "
    Public Const gcstrLicenseAndActivationInfo_VerifyNicName_Exception As String = "Exception Code 43: "

    ''Class LicenseAndActiviationInfo.vb error messages
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseCategoryCodeInDllandDb_Error_Mismatch As String = "Error Code 110"
    ''' <summary>
    ''' This and the next four carry the Invalid License prefix, unlike the bare code 110 above, so
    ''' any text shown from them includes that prefix.
    ''' </summary>
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseAndStatementInDb_Error_Mismatch As String = "Invalid License - Error Code 120"
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseInDb_Error_Unknown As String = "Invalid License - Error Code 121"
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseInDb_Error_TrialAgain As String = "Invalid License - Error Code 130"
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseInDb_Error_TrialDataMessedUp As String = "Invalid License - Error Code 131"
    Public Const gcstrLicenseAndActivationInfo_VerifyLicenseInDb_Error_NicNameMismatch As String = "Invalid License - Error Code 132"

    ''Error codes and msgs for the class clsRegistryInfo.vb
    Public Const gcstrclsRegistryInfo_New_Exception As String = "Exception Code 50: "
    ''' <summary>
    ''' Registry class prefixes run 50 to 55, then 65. They are distinct from codes 1 to 9 used by
    ''' the other registry class earlier in the module.
    ''' </summary>
    Public Const gcstrclsRegistryInfo_EntryExist_Exception As String = "Exception Code 51: "
    Public Const gcstrclsRegistryInfo_RegKeyExist_Exception As String = "Exception Code 52: "
    Public Const gcstrclsRegistryInfo_DeleteRegEntryValue_Exception As String = "Exception Code 53: "
    Public Const gcstrclsRegistryInfo_SetEntryNameAndValue_Exception As String = "Exception Code 54: "
    Public Const gcstrclsRegistryInfo_GetRegistryValue_Exception As String = "Exception Code 55: "
    Public Const gcstrclsRegistryInfo_GetRegAccessPermission_Exception As String = "Exception Code 65: "

    ''database folder name and database file name
    ''It is for the tools to use.
    Public Const gcstr_BellOnlyDbFolderName As String = "Database"
    ''' <summary>
    ''' Both equal gcstr_drameLioDbFolderName, "Database", but they are separate constants.
    ''' </summary>
    Public Const gcstr_BellAlarmDbFolderName As String = "Database"
    ''' <summary>
    ''' The tool names duplicate gcstr_drameLioAccdbName, gcstr_drameLioMdbName and the two Plus
    ''' names exactly. Bell Only uses the drameLioDB names and Bell Alarm the drameLioPlusDB names,
    ''' and none references the other.
    ''' </summary>
    Public Const gcstr_BellOnlyAccdbName As String = "drameLioDB.accdb"
    Public Const gcstr_BellOnlyMdbName As String = "drameLioDB.mdb"
    Public Const gcstr_BellAlarmAccdbName As String = "drameLioPlusDB.accdb"
    Public Const gcstr_BellAlarmMdbName As String = "drameLioPlusDB.mdb"

    '' Release and other agreements management. 
    Public Const gcintConfigurationLogFileType As Integer = 1
    ''' <summary>
    ''' Log type 1 is configuration and 2 is management. Each has its own two-level relative folder
    ''' and file prefix, listed below.
    ''' </summary>
    Public Const gcintManagementLogFileType As Integer = 2
    Public Const gcstrConfigurationLogFolderRelativePath As String = "Release Management\Configuration Log"
    Public Const gcstrManagementLogFolderRelativePath As String = "Release Management\Management Log"
    Public Const gcstrConfigurationLogFilePrefix As String = "ConfigurationLog"
    Public Const gcstrManagementLogFilePrefix As String = "ManagementLog"

    ''This constant defines the maximum number of significant characters that can be encrypted or decrypted in a string.
    Public Const gcintMaximumCharForEncryption As Integer = 200

    ''2ND Ver4.3 These constants hold the titles of the four period options.
    Public Const gcstrOneMonth As String = "One Month"
    ''' <summary>
    ''' By position the titles match the day counts below: One Month 40, Three Months 100, Six
    ''' Months 200, Twelve Months 375. 375 also equals gcintMaxDaysOfTrial and gcintMaxDaysOfLease.
    ''' </summary>
    Public Const gcstrThreeMonths As String = "Three Months"
    Public Const gcstrSixMonths As String = "Six Months"
    Public Const gcstrTwelveMonths As String = "Twelve Months"
    ''These constants hold the numbers of days of the four period lengths.
    Public Const gcintOneMonth As Integer = 40
    Public Const gcintThreeMonths As Integer = 100
    Public Const gcintSixMonths As Integer = 200
    Public Const gcintTwelveMonths As Integer = 375
    ''These are the default period information for Purchase, Lease and Trial
    ''These strings are the default options.
    Public Const gcstrDefaultPeriodForPurchase As String = gcstrThreeMonths
    ''' <summary>
    ''' All three defaults reference gcstrThreeMonths rather than copying its text, so changing that
    ''' title changes all three. Choosing another option means pointing a default at a different
    ''' title constant.
    ''' </summary>
    Public Const gcstrDefaultPeriodForLease As String = gcstrThreeMonths
    Public Const gcstrDefaultPeriodFreeTrial As String = gcstrThreeMonths

    Public Const gcstrDefaultSNForPurchase As String = "PURCHASE_SN_INITIAL_"
    Public Const gcstrDefaultSNForLease As String = "LEASE_SN_INITIAL_"
    Public Const gcstrDefaultSNFreeTrial As String = "TRIAL_NIC_NAME"

    ''These are the three default license code database recordings in Table IntialCode in Db.
    Public Const gcstrDbLincenseCodeForPurchase As String = "drameLio for Purchase"
    ''' <summary>
    ''' The Plus versions insert Plus after drameLio. Matching a stored value is by exact text, so
    ''' after an edit here, a row written with the old text no longer equals the new one.
    ''' </summary>
    Public Const gcstrDbLincenseCodeForLease As String = "drameLio for Lease"
    Public Const gcstrDbLincenseCodeFreeTrial As String = "drameLio Free Trial"
    Public Const gcstrPlusDbLincenseCodeForPurchase As String = "drameLio Plus for Purchase"
    Public Const gcstrPlusDbLincenseCodeForLease As String = "drameLio Plus for Lease"
    Public Const gcstrPlusDbLincenseCodeFreeTrial As String = "drameLio Plus Free Trial"
    ''Code date msg
    Public Const gcstrDefaultLincenseStatementForPurchase As String = "Input the buyer name"
    ''' <summary>
    ''' The lease default is an instruction to type a name. The trial default below references
    ''' gcstrTrialStatement, so it follows any change to that text.
    ''' </summary>
    Public Const gcstrDefaultLincenseStatementForLease As String = "Input the lessee name"
    Public Const gcstrDefaultLincenseStatementFreeTrial As String = gcstrTrialStatement

    '' Class UserAccounts.vb SQL statement request numbers. Please see SQL.txt file for details
    ' Data Action Req
    Public intcstCreateAccount As Integer = 11   ''CreateUserAccount
    ''' <summary>
    ''' These are ordinary module fields, not constants: any code in the process can reassign them,
    ''' and every later reader sees the new value. They cannot serve where a constant is required,
    ''' such as an Optional parameter default, and their 11 to 14 are distinct from the user type
    ''' values 1 to 3.
    ''' </summary>
    Public intcstChangePassword As Integer = 12  ''ChangePassword
    Public intcstChangeUserType As Integer = 13  ''ChangeUserType
    Public intcstChangeUserTypeAndPassword As Integer = 14   ''ChangeUserTypeAndPassword

End Module
