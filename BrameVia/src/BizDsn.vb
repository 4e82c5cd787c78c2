Imports System.Windows.Forms
Imports System
Imports System.ComponentModel


''' <summary>
''' Holds the design of one table, read from a text file split into [[TableName]] sections of
''' key=value lines, and validates records against it. Field-level keys hold pipe-separated lists,
''' and all of them are read by field position, so entry n of each list describes the same field.
''' The SYSTEM_GLOBAL and SYSTEM_LICENSE sections are read from the same file.
''' </summary>
Public Class BizDsn

    'Declare the variables to hold values for properties
    '---------------------------------------------------
    'Field Types constants 
    '---------------------
    ' # Number types
    Private Const TinyIntType As String = "TINYINT"
    Private Const BigIntType As String = "BIGINT"
    Private Const IntType As String = "INT"
    Private Const BinaryType As String = "BINARY"
    Private Const NumericType As String = "NUMERIC"
    Private Const FloatType As String = "FLOAT"
    Private Const MoneyType As String = "MONEY"
    ' # Character types
    Private Const CharType As String = "CHAR"
    Private Const VarCharType As String = "VARCHAR"
    Private Const ASCIITextType As String = "TEXT"
    ' # Unicode types
    Private Const NCharType As String = "NCHAR"
    Private Const NVarCharType As String = "NVARCHAR"
    Private Const NTextType As String = "NTEXT"
    ' # Date types
    Private Const DateTimeType As String = "DATETIME"
    ' # Image types
    Private Const ImageType As String = "IMAGE"

    ' Field and table delimiters in formulas and calculation tables
    Public Const _fldLeftBracket As String = "["
    Public Const _fldRightBracket As String = "]"
    ''' <summary>
    ''' Section markers wrap a table name in these, e.g. [[SYSTEM_GLOBAL]].
    ''' </summary>
    Private Const _tblLeftBracket As String = "[["
    Private Const _tblRightBracket As String = "]]"

    Private _delimPipe As String = "|"      'used as general delimiter in configuration file and SQL strings
    Private _delimCalc As String = "!"      'used to seperate calc and aggr subtables
    Private _delimAtAt As String = "@@"     'used to seperate calc and aggr subtables

    Private Const _requiredTag As String = "Field Value Required"
    Private Const _duplicateTag As String = "Duplicate Value"
    Private Const _showAll As String = "Show All"

    Private _configFile As String = ""
    Private _userID As String = ""

    Private _connectionString As String = ""
    '' Define field-level variables from configuration file
    Private _tableName As String = ""
    Private _fieldNames As String = ""
    Private _fieldTypes As String = ""
    ' Screen Control Properties
    Private _fieldHeights As String = ""
    Private _fieldColDisplays As String = ""
    Private _fieldWidths As String = ""
    Private _fieldLengths As String = ""
    Private _fieldFormats As String = ""
    Private _fieldControls As String = ""
    Private _fieldLinks As String = ""
    Private _fieldFormulas As String = ""
    Private _fieldGridCalcs As String = ""
    Private _fieldColNos As String = ""
    Private _fieldDefaults As String = ""
    Private _fieldRanges As String = ""
    Private _fieldSorts As String = ""
    ' Data Validation Properties
    Private _fieldReqs As String = ""
    '' Define local arrays to hold field-level data from configuration file
    Private _fldNameAry() As String = Nothing
    Private _fldTypeAry() As String = Nothing
    ' Screen Control Properties
    Private _fldHeightAry() As String = Nothing
    Private _fldColDisplayAry() As String = Nothing
    Private _fldWidthAry() As String = Nothing
    Private _fldLengthAry() As String = Nothing
    Private _fldFormatAry() As String = Nothing
    Private _fldControlAry() As String = Nothing
    Private _fldLinkAry() As String = Nothing
    Private _fldUpdateAry() As String = Nothing
    Private _fldFormulaAry() As String = Nothing
    Private _fldColNoAry() As String = Nothing
    Private _fldDefaultAry() As String = Nothing
    Private _fldRangeAry() As String = Nothing
    Private _fldSortAry() As String = Nothing
    ' Data Validation Properties
    Private _fldReqAry() As String = Nothing
    '' Field Control Types
    Public CtrlTypeTextbox As String = "TextBox"
    Public CtrlTypeTypeAhead As String = "Type Ahead"
    Public CtrlTypeMemo As String = "Memo"
    Public CtrlTypeRichText As String = "Rich Text"
    Public CtrlTypeComboBox As String = "ComboBox"
    Public CtrlTypeListBox As String = "ListBox"
    Public CtrlTypeListBoxM As String = "ListBoxM"
    Public CtrlTypeListBoxMS As String = "ListBoxM Sorted"
    Public CtrlTypeComboBoxS As String = "ComboBox Sorted"
    Public CtrlTypeListBoxS As String = "ListBox Sorted"
    Public CtrlTypeCheckBox As String = "CheckBox"
    Public CtrlTypeButton As String = "Button"
    Public CtrlTypeImage As String = "Image"
    Public CtrlTypeColorChoice As String = "Color Choice"
    Public CtrlTypePickList As String = "Pick List"
    '' Define table-level variables
    Private _duplicateCheck As String = ""
    Private _printOptions As String = ""
    Private _viewByOptions As String = ""
    Private _ballotStructure As String = ""
    Private _displayType As String = ""

    '' Define System-level variables
    Private _sysAppName As String = ""
    Private _sysAppVersion As String = ""
    Private _sysAppDescription As String = ""
    Private _sysAppDBTypes As String = ""
    Private _sysAppMainTables As String = ""
    Private _sysAppMaintenanceTables As String = ""
    Private _sysAppUseStdSecurity As String = "0"
    Private _sysAppUseIntegratedLogin As String = "0"
    Private _sysAppSystemSettingsTable As String = ""
    Private _sysAppSecurityTable As String = ""
    Private _sysAppMainOptions As String = ""

    '' Define Licensing-level variables
    Private _licenseAppName As String = ""
    Private _licenseEnable As String = ""
    Private _licenseDays As String = ""
    Private _licenseSection As String = ""
    Private _licenseSectionHidden As String = ""
    Private _licenseVariable As String = ""
    Private _licenseConstant As String = ""
    Private _licenseKey As String = ""
    Private _licenseNewInstall As String = ""
    Private _licensePurchaseInfo As String = ""

#Region "System Properties for BizDsn Object"

    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    ' Set up Properties for test code
    '  to manually initialize for testing
    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    ' SystemInfo properties
    Public ReadOnly Property SysAppName()
        Get
            Return _sysAppName
        End Get
    End Property
    Public ReadOnly Property SysAppVersion()
        Get
            Return _sysAppVersion
        End Get
    End Property
    Public ReadOnly Property SysAppDescription()
        Get
            Return _sysAppDescription
        End Get
    End Property
    Public ReadOnly Property SysAppDBTypes()
        Get
            Return _sysAppDBTypes
        End Get
    End Property
    Public ReadOnly Property SysAppMainTables()
        Get
            Return _sysAppMainTables
        End Get
    End Property
    Public ReadOnly Property SysAppMaintenanceTables()
        Get
            Return _sysAppMaintenanceTables
        End Get
    End Property
    Public ReadOnly Property SysAppUseStandardSecurity()
        Get
            ' An empty setting reads as "0", and the default is written back, so later reads
            ' return the same value.
            If _sysAppUseStdSecurity.Length = 0 Then
                _sysAppUseStdSecurity = "0"
            End If
            Return _sysAppUseStdSecurity
        End Get
    End Property
    Public ReadOnly Property SysAppUseIntegratedLogin()
        Get
            If _sysAppUseIntegratedLogin.Length = 0 Then
                _sysAppUseIntegratedLogin = "0"
            End If
            Return _sysAppUseIntegratedLogin
        End Get
    End Property
    Public ReadOnly Property SysAppSystemSettingsTable()
        Get
            Return _sysAppSystemSettingsTable
        End Get
    End Property
    Public ReadOnly Property SysAppSecurityTable()
        Get
            Return _sysAppSecurityTable
        End Get
    End Property
    Public ReadOnly Property SysAppMainOptions()
        Get
            Return _sysAppMainOptions
        End Get
    End Property

    ' Methods to pass back System Info
    Public Function ReadSystemInfo() As Boolean
        ' Fills the system settings from the SYSTEM_GLOBAL section. Returns False when the section
        ' is empty or reading throws. Keys are case-insensitive and must be followed directly by
        ' "=". Unknown keys are ignored, and a repeated key overwrites the earlier one. Values are
        ' the text after "=" with the record's outer spaces removed.
        Dim retval As Boolean = True
        Dim tempConfigInfo As String = ""
        Dim tempRecord As String = ""
        Dim tempRecUpr As String = ""
        Dim tempAry() As String = Nothing
        Dim nn As Integer = 0
        Try
            tempConfigInfo = Me.ReadTableInfoFromConfigFile("SYSTEM_GLOBAL")
            If tempConfigInfo.Length > 0 Then
                ' split the config table into it's individual records
                tempAry = tempConfigInfo.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                For nn = 0 To tempAry.GetUpperBound(0)
                    ' strip beginning and ending spaces from the record 
                    ' -- this should never exist, but will help with development
                    tempRecord = ""
                    tempRecUpr = ""
                    If Not tempAry(nn).StartsWith("'") Then
                        tempRecord = tempAry(nn).Trim()
                        tempRecUpr = tempRecord.ToLower()
                        Select Case True
                            Case tempRecUpr.StartsWith("sysappname=")
                                _sysAppName = tempRecord.Substring("sysappname=".Length)
                            Case tempRecUpr.StartsWith("sysappversion=")
                                _sysAppVersion = tempRecord.Substring("sysappversion=".Length)
                            Case tempRecUpr.StartsWith("sysappdescription=")
                                _sysAppDescription = tempRecord.Substring("sysappdescription=".Length)
                            Case tempRecUpr.StartsWith("sysappdbtypes=")
                                _sysAppDBTypes = tempRecord.Substring("sysappdbtypes=".Length)
                            Case tempRecUpr.StartsWith("sysappmaintables=")
                                _sysAppMainTables = tempRecord.Substring("sysappmaintables=".Length)
                            Case tempRecUpr.StartsWith("sysappmaintenancetables=")
                                _sysAppMaintenanceTables = tempRecord.Substring("sysappmaintenancetables=".Length)
                            Case tempRecUpr.StartsWith("sysappusestandardsecurity")
                                _sysAppUseStdSecurity = tempRecord.Substring("sysappusestandardsecurity=".Length)
                            Case tempRecUpr.StartsWith("sysappuseintegratedlogin=")
                                _sysAppUseIntegratedLogin = tempRecord.Substring("sysappuseintegratedlogin=".Length)
                            Case tempRecUpr.StartsWith("sysappsystemsettingstable=")
                                _sysAppSystemSettingsTable = tempRecord.Substring("sysappsystemsettingstable=".Length)
                            Case tempRecUpr.StartsWith("sysappsecuritytable=")
                                _sysAppSecurityTable = tempRecord.Substring("sysappsecuritytable=".Length)
                            Case tempRecUpr.StartsWith("sysappmainoptions=")
                                _sysAppMainOptions = tempRecord.Substring("sysappmainoptions=".Length)
                        End Select
                    End If
                Next
            Else
                retval = False
            End If
        Catch ex As Exception
            retval = False
        End Try
        Return retval
    End Function

    Public ReadOnly Property LicenseAppName()
        Get
            Return _licenseAppName
        End Get
    End Property
    Public ReadOnly Property LicenseEnable()
        Get
            ' An empty setting reads as "0" and is stored that way.
            If _licenseEnable.Length = 0 Then
                _licenseEnable = "0"
            End If
            Return _licenseEnable
        End Get
    End Property
    Public ReadOnly Property LicenseDays()
        Get
            ' An empty setting reads as "15" and is stored that way.
            If _licenseDays.Length = 0 Then
                _licenseDays = "15"
            End If
            Return _licenseDays
        End Get
    End Property
    Public ReadOnly Property LicenseSection()
        Get
            Return _licenseSection
        End Get
    End Property
    Public ReadOnly Property LicenseSectionHidden()
        Get
            Return _licenseSectionHidden
        End Get
    End Property
    Public ReadOnly Property LicenseVariable()
        Get
            Return _licenseVariable
        End Get
    End Property
    Public ReadOnly Property LicenseConstant()
        Get
            Return _licenseConstant
        End Get
    End Property
    Public ReadOnly Property LicenseKey()
        Get
            Return _licenseKey
        End Get
    End Property
    Public ReadOnly Property LicenseNewInstall()
        Get
            ' An empty setting is replaced by a fixed default and stored, so later reads return
            ' the same text.
            If _licenseNewInstall.Length = 0 Then
                _licenseNewInstall = "34921"
            End If
            Return _licenseNewInstall
        End Get
    End Property
    Public ReadOnly Property LicensePurchaseInfo()
        Get
            Return _licensePurchaseInfo
        End Get
    End Property


    ' Methods to pass back SystemLicensing Info
    Public Function ReadLicenseInfo() As Boolean
        ' Fills the licence settings from the SYSTEM_LICENSE section under the same rules as
        ' ReadSystemInfo. Values are kept as text; the getters substitute defaults only when a
        ' value is empty.
        Dim retval As Boolean = True
        Dim tempConfigInfo As String = ""
        Dim tempRecord As String = ""
        Dim tempRecUpr As String = ""
        Dim tempAry() As String = Nothing
        Dim nn As Integer = 0
        Try
            tempConfigInfo = Me.ReadTableInfoFromConfigFile("SYSTEM_LICENSE")
            If tempConfigInfo.Length > 0 Then
                ' split the config table into it's individual records
                tempAry = tempConfigInfo.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                For nn = 0 To tempAry.GetUpperBound(0)
                    ' strip beginning and ending spaces from the record 
                    ' -- this should never exist, but will help with development
                    tempRecord = ""
                    tempRecUpr = ""
                    If Not tempAry(nn).StartsWith("'") Then
                        tempRecord = tempAry(nn).Trim()
                        tempRecUpr = tempRecord.ToLower()
                        Select Case True
                            Case tempRecUpr.StartsWith("licenseappname=")
                                _licenseAppName = tempRecord.Substring("licenseappname=".Length)
                            Case tempRecUpr.StartsWith("licenseenable=")
                                _licenseEnable = tempRecord.Substring("licenseenable=".Length)
                            Case tempRecUpr.StartsWith("licensedays=")
                                _licenseDays = tempRecord.Substring("licensedays=".Length)
                            Case tempRecUpr.StartsWith("licensesection=")
                                _licenseSection = tempRecord.Substring("licensesection=".Length)
                            Case tempRecUpr.StartsWith("licensesectionhidden=")
                                _licenseSectionHidden = tempRecord.Substring("licensesectionhidden=".Length)
                            Case tempRecUpr.StartsWith("licensevariable=")
                                _licenseVariable = tempRecord.Substring("licensevariable=".Length)
                            Case tempRecUpr.StartsWith("licenseconstant=")
                                _licenseConstant = tempRecord.Substring("licenseconstant=".Length)
                            Case tempRecUpr.StartsWith("licensekey=")
                                _licenseKey = tempRecord.Substring("licensekey=".Length)
                            Case tempRecUpr.StartsWith("licensenewinstall=")
                                _licenseNewInstall = tempRecord.Substring("licensenewinstall=".Length)
                            Case tempRecUpr.StartsWith("licensepurchaseinfo=")
                                _licensePurchaseInfo = tempRecord.Substring("licensepurchaseinfo=".Length)
                        End Select
                    End If
                Next
            Else
                retval = False
            End If
        Catch ex As Exception
            retval = False
        End Try
        Return retval
    End Function
#End Region

    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
    ' Set up Properties for Read/Write access
    '   from PRIVATE variables necessary for 
    '   BizForms communications with the Dsn
    '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

    ' changed ReadOnly to Read-Write to communicate BizForms Settings to Dsn Object for PopulateMainGridLine Function
    Public Property CurrentUserID()
        Get
            Return _userID
        End Get
        Set(ByVal value)
            _userID = value
        End Set
    End Property

    ' System-level info
    Public Property ConfigurationFile()
        Get
            Return _configFile
        End Get
        Set(ByVal value)
            _configFile = value
        End Set
    End Property

    ' Table-level info
    Public Property TableName()
        Get
            Return _tableName
        End Get
        Set(ByVal value)
            _tableName = value
        End Set
    End Property

    ' Field-level definitions properties
    Public Property FieldNames()
        Get
            Return _fieldNames
        End Get
        Set(ByVal value)
            _fieldNames = value
            If _fieldNames.Length > 0 Then
                ' Entries are kept in file order because position n belongs to field n in every
                ' other list. Dropping or reordering names shifts every field's settings.
                _fldNameAry = _fieldNames.Split(_delimPipe)
                CleanSpaces(_fldNameAry)
            Else
                ' With no names, a single Nothing entry is kept, so empty field lists set later
                ' get upper bound 0.
                ReDim _fldNameAry(0)
            End If
        End Set
    End Property
    Public Property FieldTypes()
        Get
            Return _fieldTypes
        End Get
        Set(ByVal value)
            _fieldTypes = value
            If _fieldTypes.Length > 0 Then
                _fldTypeAry = _fieldTypes.Split(_delimPipe)
                CleanSpaces(_fldTypeAry)
            Else
                ' An empty list is replaced by an array of Nothing entries sized to the field
                ' names, so every field index stays valid. This needs FieldNames to have been set
                ' first; otherwise the call on the unset name array throws. The other field-list
                ' setters follow the same rule.
                ReDim _fldTypeAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property

    ' Screen Control Settings properties
    Public Property FieldHeights()
        Get
            Return _fieldHeights
        End Get
        Set(ByVal value)
            _fieldHeights = value
            If _fieldHeights.Length > 0 Then
                _fldHeightAry = _fieldHeights.Split(_delimPipe)
                CleanSpaces(_fldHeightAry)
            Else
                ReDim _fldHeightAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldColumnDisplays()
        Get
            Return _fieldColDisplays
        End Get
        Set(ByVal value)
            _fieldColDisplays = value
            If _fieldColDisplays.Length > 0 Then
                _fldColDisplayAry = _fieldColDisplays.Split(_delimPipe)
                CleanSpaces(_fldColDisplayAry)
            Else
                ReDim _fldColDisplayAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldWidths()
        Get
            Return _fieldWidths
        End Get
        Set(ByVal value)
            _fieldWidths = value
            If _fieldWidths.Length > 0 Then
                _fldWidthAry = _fieldWidths.Split(_delimPipe)
                CleanSpaces(_fldWidthAry)
            Else
                ReDim _fldWidthAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldLengths()
        Get
            Return _fieldLengths
        End Get
        Set(ByVal value)
            _fieldLengths = value
            If _fieldLengths.Length > 0 Then
                _fldLengthAry = _fieldLengths.Split(_delimPipe)
                CleanSpaces(_fldLengthAry)
            Else
                ReDim _fldLengthAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldFormats()
        Get
            Return _fieldFormats
        End Get
        Set(ByVal value)
            _fieldFormats = value
            If _fieldFormats.Length > 0 Then
                _fldFormatAry = _fieldFormats.Split(_delimPipe)
                CleanSpaces(_fldFormatAry)
            Else
                ReDim _fldFormatAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldControls()
        Get
            Return _fieldControls
        End Get
        Set(ByVal value)
            _fieldControls = value
            If _fieldControls.Length > 0 Then
                _fldControlAry = _fieldControls.Split(_delimPipe)
                CleanSpaces(_fldControlAry)
            Else
                ReDim _fldControlAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldLinks()
        Get
            Return _fieldLinks
        End Get
        Set(ByVal value)
            Dim ii As Integer = 0
            Dim testLink As String = ""
            _fieldLinks = value
            If _fieldLinks.Length > 0 Then
                ' Split into individual components
                _fldLinkAry = _fieldLinks.Split(_delimPipe)
                CleanSpaces(_fldLinkAry)
                ii = 0
                testLink = ""
                ' Pull UPDATELINKS out to a sepearate array.
                ' ReadLinks and Text links are stripped of their identifier and stay in the _fldLinkAry.
                ' Note that the UpdateLink formulas stay in the _fldLinkAry as well.
                ReDim _fldUpdateAry(_fldLinkAry.GetUpperBound(0))
                For ii = 0 To _fldLinkAry.GetUpperBound(0)
                    ' Tags are matched on an upper-cased copy, so their case in the file does not
                    ' matter. Blank entries are skipped and left as they are.
                    testLink = _fldLinkAry(ii).ToUpper()
                    If testLink.Length > 0 Then
                        ' Check for ReadLink and Text
                        If testLink.StartsWith("@READLINK") Then
                            ' remove @ReadLink() from the link formula
                            _fldLinkAry(ii) = RemoveFormulaTag(_fldLinkAry(ii), "@ReadLink")
                        ElseIf testLink.StartsWith("@TEXT") Then
                            ' remove @Text() from the link formula
                            _fldLinkAry(ii) = RemoveFormulaTag(_fldLinkAry(ii), "@Text")
                        ElseIf testLink.StartsWith("@UPDATELINK") Then
                            _fldUpdateAry(ii) = RemoveFormulaTag(_fldLinkAry(ii), "@UpdateLink")
                        End If

                    End If
                Next
            Else
                ' Both arrays are sized to the field names so a link or update lookup by field
                ' index never goes out of range.
                ReDim _fldLinkAry(_fldNameAry.GetUpperBound(0))
                ReDim _fldUpdateAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldFormulas()
        Get
            Return _fieldFormulas
        End Get
        Set(ByVal value)
            _fieldFormulas = value
            If _fieldFormulas.Length > 0 Then
                _fldFormulaAry = _fieldFormulas.Split(_delimPipe)
                CleanSpaces(_fldFormulaAry)
            Else
                ReDim _fldFormulaAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldColNos()
        Get
            Return _fieldColNos
        End Get
        Set(ByVal value)
            _fieldColNos = value
            If _fieldColNos.Length > 0 Then
                _fldColNoAry = _fieldColNos.Split(_delimPipe)
                CleanSpaces(_fldColNoAry)
            Else
                ReDim _fldColNoAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldDefaults()
        Get
            Return _fieldDefaults
        End Get
        Set(ByVal value)
            _fieldDefaults = value
            If _fieldDefaults.Length > 0 Then
                _fldDefaultAry = _fieldDefaults.Split(_delimPipe)
                CleanSpaces(_fldDefaultAry)
            Else
                ReDim _fldDefaultAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldRanges()
        Get
            Return _fieldRanges
        End Get
        Set(ByVal value)
            _fieldRanges = value
            If _fieldRanges.Length > 0 Then
                _fldRangeAry = _fieldRanges.Split(_delimPipe)
                CleanSpaces(_fldRangeAry)
            Else
                ReDim _fldRangeAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldSorts()
        Get
            Return _fieldSorts
        End Get
        Set(ByVal value)
            _fieldSorts = value
            If _fieldSorts.Length > 0 Then
                _fldSortAry = _fieldSorts.Split(_delimPipe)
                CleanSpaces(_fldSortAry)
            Else
                ReDim _fldSortAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property
    Public Property FieldReqs()
        Get
            Return _fieldReqs
        End Get
        Set(ByVal value)
            _fieldReqs = value
            If _fieldReqs.Length > 0 Then
                _fldReqAry = _fieldReqs.Split(_delimPipe)
                CleanSpaces(_fldReqAry)
            Else
                ReDim _fldReqAry(_fldNameAry.GetUpperBound(0))
            End If
        End Set
    End Property

    ' Report/Print Option properties
    Public Property PrintOptions()
        Get
            Return _printOptions
        End Get
        Set(ByVal value)
            _printOptions = value
        End Set
    End Property

    ' viewByOptions creation properties
    Public Property ViewByOptions()
        Get
            ' The getter builds a display list from the stored flags instead of returning them, so
            ' reading this property back does not give the value that was set.
            Return DefineViewByFields()
        End Get
        Set(ByVal value)
            _viewByOptions = value
        End Set
    End Property

    ' Table-level information in configuration file
    Public Property BallotStructure()
        Get
            Return _ballotStructure
        End Get
        Set(ByVal value)
            _ballotStructure = value
        End Set
    End Property

    Public Property DuplicateCheck()
        Get
            Return _duplicateCheck
        End Get
        Set(ByVal value)
            _duplicateCheck = value
        End Set
    End Property

    Public Property DisplayType()
        Get
            Return _displayType
        End Get
        Set(ByVal value)
            _displayType = value
        End Set
    End Property


    ''' <summary>
    ''' Loads one table's design. runQuietly is set first so that messages from the config read
    ''' follow the caller's choice. Returns False when the table section is missing or empty. Field
    ''' lists whose keys are absent from the new section keep whatever an earlier load put there.
    ''' </summary>
    Public Function InitializeDesignObject(ByVal tableName As String, ByVal designFilePath As String, ByVal activeUserID As String, ByVal activeDBConnString As String, Optional ByVal runSilently As Boolean = False) As Boolean
        Dim retval As Boolean = True
        runQuietly = runSilently
        ' -- initialize the current user ID for updating fields as required
        _userID = activeUserID
        ' -- initialize the current Dsn Connection String for connecting to lookup tables when necessary
        _connectionString = activeDBConnString
        ' -- define the basic parameters for configuration file and table name
        _tableName = tableName
        _configFile = designFilePath
        ' -- try to read in the config information for the particular table
        retval = ReadDesignFromConfigFile()
        Return retval
    End Function

    Public Function GetFieldNameByIndex(ByVal fldIndex As Integer) As String
        Dim tempValue As String = ""
        ' Any index outside the name array returns an empty string rather than throwing.
        If fldIndex > -1 And fldIndex <= _fldNameAry.GetUpperBound(0) Then
            tempValue = _fldNameAry(fldIndex)
        End If
        Return tempValue
    End Function


    Public Function GetReadLinkValues() As String()
        ' PURPOSE:  pass back Readlinks array for use in search
        Return _fldLinkAry
    End Function

    ' PURPOSE: Remove formula tags from readlinks and updatelinks
    Private Shared Function RemoveFormulaTag(ByVal formula As String, ByVal formulaTag As String)
        ' The tag is cut by its length, not by its text, so its case in the formula does not
        ' matter. Every parenthesis anywhere in the rest is then removed, e.g. "@ReadLink(
        ' Clients.Name )" becomes "Clients.Name".
        Dim cleanFormula As String = ""
        cleanFormula = formula.Substring(formulaTag.Length)
        cleanFormula = cleanFormula.Replace("(", "")
        cleanFormula = cleanFormula.Replace(")", "")
        cleanFormula = cleanFormula.Trim()
        Return cleanFormula
    End Function


    ''' <summary>
    ''' Returns the pipe-separated names of another table's fields whose height is a number above
    ''' zero; e.g. names "A|B|C" with heights "2|0|1" give "A|C". For this object's own table, the
    ''' stored name list is returned as is, with no height filter and no trimming. Any failure, such
    ''' as fewer heights than names, gives an empty string.
    ''' </summary>
    Public Function ReadMailMergeFields(ByVal otherTable As String) As String
        Dim calcAry() As String = Nothing                    'field values array
        Dim tblNameAry() As String = Nothing            'table name array
        Dim fldValueAry() As String = Nothing            'field types array
        Dim ii As Integer = 0                           'counter
        Dim mergeFields As String = ""                          'fields for calledTable{@@fldNames@@|@@fldHeights@@}
        Dim tempRecord As String = ""
        Dim tempRecUpr As String = ""
        Dim tempoFldNameList As String = ""
        Dim tempoFldHeights As String = ""
        Dim tempoFldHeightAry() As String = Nothing
        Dim tempoFldNameAry() As String = Nothing


        ReadMailMergeFields = ""

        Try
            ' Retrieve Config Information
            If otherTable.ToLower = Me._tableName.ToLower Then
                ReadMailMergeFields = _fieldNames
                Exit Function
            End If

            tempRecord = ReadTableInfoFromConfigFile(otherTable)
            If tempRecord.Length > 0 Then
                calcAry = tempRecord.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                For nn As Integer = 0 To calcAry.GetUpperBound(0)
                    tempRecUpr = calcAry(nn)
                    tempRecord = (calcAry(nn)).ToLower()
                    Select Case True
                        Case tempRecord.StartsWith("fldnames=")
                            ' The key is matched on the lowercased copy, but the value is cut from
                            ' the original text, so names keep their case.
                            tempoFldNameList = tempRecUpr.Substring(Len("fldNames="))
                        Case tempRecord.StartsWith("fldheights=")
                            tempoFldHeights = tempRecUpr.Substring(Len("fldheights="))
                    End Select
                    ' Scanning stops once both lists are found, so a later repeat of either key is
                    ' never read.
                    If tempoFldHeights.Length > 0 And tempoFldNameList.Length > 0 Then Exit For
                Next nn
                If tempoFldHeights.Length > 0 And tempoFldNameList.Length > 0 Then
                    tempoFldHeightAry = tempoFldHeights.Split(_delimPipe)
                    tempoFldNameAry = tempoFldNameList.Split(_delimPipe)
                    ReadMailMergeFields = ""
                    For nn As Integer = 0 To tempoFldNameAry.GetUpperBound(0)
                        If tempoFldHeightAry(nn).Length > 0 And IsNumeric(tempoFldHeightAry(nn)) Then
                            If Double.Parse(tempoFldHeightAry(nn)) > 0 Then
                                ReadMailMergeFields = ReadMailMergeFields & tempoFldNameAry(nn) & _delimPipe
                            End If
                        End If
                    Next nn
                    ' Strip the last pipe out of the merge fields variable
                    ReadMailMergeFields = ReadMailMergeFields.TrimEnd(_delimPipe)
                Else
                    ' No fields to work with
                End If
            Else
                ' No info in config file for other table?  '

            End If

        Catch ex As Exception
            ReadMailMergeFields = ""

        Finally
            calcAry = Nothing
            tblNameAry = Nothing
            fldValueAry = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Only the arrays are released; the text properties keep their values. Until FieldNames is set
    ''' again, validation receives Nothing arrays, and setting a field list to an empty string
    ''' throws.
    ''' </summary>
    Public Sub CloseDesignConnection()
        _fldNameAry = Nothing
        _fldTypeAry = Nothing
        _fldHeightAry = Nothing
        _fldColDisplayAry = Nothing
        _fldWidthAry = Nothing
        _fldLengthAry = Nothing
        _fldFormatAry = Nothing
        _fldControlAry = Nothing
        _fldLinkAry = Nothing
        _fldUpdateAry = Nothing
        _fldFormulaAry = Nothing
        _fldColNoAry = Nothing
        _fldDefaultAry = Nothing
        _fldRangeAry = Nothing
        _fldSortAry = Nothing
        _fldReqAry = Nothing
    End Sub
    ''' <summary>
    ''' Turns the pipe-separated view-by flags into a pipe-separated option list. Flag n refers to
    ''' field n, and only "1" enables it. For example, flags "0|1|1" with names "Name|Total|Due" and
    ''' types "VARCHAR|MONEY|DATETIME" give "Show All|Total|Total = 0|Total &lt; 0|Total &gt;
    ''' 0|Due|Due By Month|Due By Quarter|Due By Year".
    ''' </summary>
    Private Function DefineViewByFields() As String
        Dim retVal As String = ""              ' pass back combined field name list
        Dim tempNameAry As String = _viewByOptions
        Dim viewByFlags() As String = tempNameAry.Split(_delimPipe)
        Dim jj As Integer = 0                   ' loop and array counter
        Dim nn As Integer = 0                   ' loop and array counter
        Dim cnt As Integer = 0                  ' loop and array counter
        Dim viewByArray() As String = Nothing            ' array of viewable fields
        ' "Show All" always leads a non-empty result, ahead of the field options.
        ReDim viewByArray(0)
        viewByArray(0) = _showAll

        Try
            retVal = ""
            For jj = 0 To viewByFlags.GetUpperBound(0)
                If viewByFlags(jj) = "1" Then
                    ' The type is upper-cased before comparison, so the file may use any case.
                    ' Types not listed here, including BINARY and IMAGE, fall to Case Else and get
                    ' only the plain name.
                    Select Case _fldTypeAry(jj).ToUpper()
                        Case TinyIntType, BigIntType, IntType, NumericType, FloatType, MoneyType
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj)  'choose field name
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " = 0"     ' add option for zero
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " < 0"     ' add option for less than zero
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " > 0"     ' add option for greater than zero
                        Case DateTimeType
                            ' Allows the user to aggregate periods of time.
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj)  'choose field name
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " By Month"    ' Choose to show summary table by this field
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " By Quarter"  ' Choose to show summary table by this field
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj) & " By Year"     ' Choose to show summary table by this field
                        Case Else
                            ' Just add the CHAR or TEXT type fields just as they are.
                            cnt = cnt + 1
                            ReDim Preserve viewByArray(cnt)
                            viewByArray(cnt) = _fldNameAry(jj)  'choose field name
                    End Select
                End If
            Next jj
            ' With no enabled flags the result is an empty string, not just "Show All".
            If cnt > 0 Then
                retVal = Join(viewByArray, _delimPipe)
                Return retVal
            Else
                retVal = ""
                Return retVal
            End If
        Catch ex As Exception
            retVal = ""
            Return retVal
        Finally

            viewByFlags = Nothing
            viewByArray = Nothing

        End Try
    End Function

    Private Function ReadDesignFromConfigFile() As Boolean
        Dim retval As Boolean = True
        Dim tempInput As String = ""
        Dim tempRecord As String = ""
        Dim calcAry() As String = Nothing
        Dim nn As Integer = 0

        Try
            tempInput = ReadTableInfoFromConfigFile(_tableName)
            If tempInput.Length > 0 Then
                calcAry = tempInput.Split(New String() {vbCrLf, vbLf}, StringSplitOptions.None)
                For nn = 0 To calcAry.GetUpperBound(0)
                    ' Lines starting with an apostrophe are comment lines and are skipped. The
                    ' test runs before trimming, so an apostrophe after leading spaces is parsed
                    ' as a record.
                    If Not calcAry(nn).StartsWith("'") Then
                        tempRecord = calcAry(nn).Trim()
                        tempInput = tempRecord.ToLower()
                        ' Properties are set in the order their lines appear in the section, so
                        ' the fldnames line must come before any field list that may be empty.
                        ' Keys are matched on the lowercased record, but values are cut from the
                        ' original text, so they keep their case. The first matching Case wins.
                        Select Case True
                            ' A displaytype line is recognised but not stored; DisplayType keeps
                            ' whatever the caller set.
                            Case tempInput.StartsWith("displaytype=")
                                ' added to accomodate new config file settings
                            Case tempInput.StartsWith("fldnames=")
                                Me.FieldNames = tempRecord.Substring(Len("fldNames="))
                            Case tempInput.StartsWith("fldtypes=")
                                Me.FieldTypes = tempRecord.Substring(Len("fldtypes="))
                            ' Screen Control Settings properties
                            Case tempInput.StartsWith("fldheights=")
                                Me.FieldHeights = tempRecord.Substring(Len("fldheights="))
                            Case tempInput.StartsWith("fldcoldisplays=")
                                Me.FieldColumnDisplays = tempRecord.Substring(Len("fldcoldisplays="))
                            Case tempInput.StartsWith("fldwidths=")
                                Me.FieldWidths = tempRecord.Substring(Len("fldwidths="))
                            Case tempInput.StartsWith("fldlengths=")
                                Me.FieldLengths = tempRecord.Substring(Len("fldlengths="))
                            Case tempInput.StartsWith("fldformats=")
                                Me.FieldFormats = tempRecord.Substring(Len("fldformats="))
                            Case tempInput.StartsWith("fldcontrols=")
                                Me.FieldControls = tempRecord.Substring(Len("fldcontrols="))
                            Case tempInput.StartsWith("fldlinks=")
                                Me.FieldLinks = tempRecord.Substring(Len("fldlinks="))
                            Case tempInput.StartsWith("fldformulas=")
                                Me.FieldFormulas = tempRecord.Substring(Len("fldformulas="))
                            Case tempInput.StartsWith("fldcolnos=")
                                Me.FieldColNos = tempRecord.Substring(Len("fldcolnos="))
                            Case tempInput.StartsWith("flddefaults=")
                                Me.FieldDefaults = tempRecord.Substring(Len("flddefaults="))
                            Case tempInput.StartsWith("fldranges=")
                                Me.FieldRanges = tempRecord.Substring(Len("fldranges="))
                            Case tempInput.StartsWith("fldsorts=")
                                Me.FieldSorts = tempRecord.Substring(Len("fldsorts="))
                            ' Data Validation Properties
                            Case tempInput.StartsWith("fldreqs=")
                                Me.FieldReqs = tempRecord.Substring(Len("fldreqs="))
                            Case tempInput.StartsWith("dupcheck=")
                                Me.DuplicateCheck = tempRecord.Substring(Len("dupcheck="))
                            Case tempInput.StartsWith("printopts=")
                                Me.PrintOptions = tempRecord.Substring(Len("printopts="))
                            Case tempInput.StartsWith("viewbyopts=")
                                Me.ViewByOptions = tempRecord.Substring(Len("viewbyopts="))
                            Case tempInput.StartsWith("ballotstructure=")
                                Me.BallotStructure = tempRecord.Substring(Len("ballotstructure="))
                        End Select
                    End If
                Next nn
            Else
                retval = False
            End If
        Catch ex As Exception
            ' Error retrieving info from the configuration file
            Any.ShowErrorMessage(ex.Message & "  " & tempRecord & "  " & tempInput)
            ' The message in this Catch is shown even when runQuietly is set. It includes the
            ' lowercased record being parsed at the time.
            retval = False
        Finally
            calcAry = Nothing
        End Try
        Return retval
    End Function
    ''' <summary>
    ''' Reads the whole file on every call and returns the text of one [[name]] section. It returns
    ''' an empty string when no file name is set, the marker is missing, or reading fails. The
    ''' marker test is case-sensitive, while the piece chosen after splitting must begin with the
    ''' table name and its "]]" in any case; the first such piece wins.
    ''' </summary>
    Private Function ReadTableInfoFromConfigFile(ByVal tblName As String) As String
        ' Get configuration info by table name
        Dim tblInfo As String = ""
        Dim rawFile As String = ""
        Dim tempTable As String = _tblLeftBracket & tblName & _tblRightBracket
        Dim tableAry() As String = Nothing
        Dim sqlFilter As String = ""
        Try
            If _configFile.Length > 0 Then
                rawFile = Any.ReadTextFromFile(_configFile)

                ' File must contain tables SYSTEM_GLOBAL and tblName (tables are identified by [[Table_Name]] format
                If rawFile.Contains(tempTable) Then
                    tableAry = rawFile.Split(New String() {_tblLeftBracket}, StringSplitOptions.None)
                    For ii As Integer = 0 To tableAry.GetUpperBound(0)
                        If tableAry(ii).ToUpper.StartsWith(tblName.ToUpper & _tblRightBracket) Then
                            tblInfo = tableAry(ii)
                            Exit For
                        End If

                    Next ii
                Else
                    ' Table name not present in config file
                    If Me.runQuietly = False Then
                        Any.ShowErrorMessage("There is no table called " & tblName & " in the config file.")
                    End If
                    tblInfo = ""
                End If
            Else
                ' No config file given.
                If Me.runQuietly = False Then
                    Any.ShowErrorMessage("There is no config filename.")
                End If
                tblInfo = ""
            End If

        Catch ex As Exception
            ' This message names _tableName, not the section asked for, so a failed SYSTEM_GLOBAL
            ' or SYSTEM_LICENSE read reports the design table.
            If Me.runQuietly = False Then
                Any.ShowErrorMessage("Unable to read config file for " & _tableName & ".")
            End If
            tblInfo = ""
        Finally
            tableAry = Nothing
        End Try
        Return tblInfo
    End Function
    ''' <summary>
    ''' Trims every entry in place so padding around the pipes does not reach names, types, ranges
    ''' or formulas.
    ''' </summary>
    Private Sub CleanSpaces(ByRef tAry() As String)
        Dim ii As Integer = 0
        For ii = 0 To tAry.GetUpperBound(0)
            tAry(ii) = tAry(ii).Trim()
        Next ii
    End Sub

    ' Verify all the data in the fields meet the requirements for the table being populated based on the design and configuration information.
    Private runQuietly As Boolean = False
    ''' <summary>
    ''' The steps run in order and stop at the first that returns False, so each later step can rely
    ''' on defaults being filled and required fields being present. runSilently is stored in
    ''' runQuietly and stays in force for later calls, including the grid and text overloads, which
    ''' do not set it.
    ''' </summary>
    Public Function ValidateData(ByRef recordAry As Object(,), ByVal pageMode As String, Optional ByVal runSilently As Boolean = False) As Boolean
        Dim retval As Boolean = False
        runQuietly = runSilently

        ' - Process in this order for the fastest error detection:
        '   Set all the default values with no regard to the incoming fields.  This simplifies the entry for the user, and reduces data errors later on.
        '   Check for all Required Fields in the incoming array since these are the easiest to find and correct.
        '   Check DataTypes 
        '   Check Range Limits
        '   Update Calculation and Aggregate Fields

        ' -- reference the incoming array to get field info by index

        ' -- reference all the fields and add the default values to the arrays.
        If ValidateDefaultValues(recordAry) Then
            If ValidateRequiredFields(recordAry) Then
                If ValidateDataTypes(recordAry) Then
                    If ValidateRangeValues(recordAry) Then
                        If UpdateFormulas(recordAry) Then
                            ' This is probably where the INSERT or UPDATE statement would take place in the BizForms object.  This is the DSN object though, and it doesn't know what to do with the info yet.
                            retval = True
                        End If
                    End If
                End If
            End If
        End If

        Return retval
    End Function

    ' This routine includes a datagridview option for batch insert based on the grid.
    Public Function ValidateData(ByRef dataGrid As DataGridView) As Boolean
        ' Uses whatever runQuietly was last stored by InitializeDesignObject or by the array
        ' overload.
        Dim retval As Boolean = False

        ' - Process in this order for the fastest error detection:
        '   Set all the default values with no regard to the incoming fields.  This simplifies the entry for the user, and reduces data errors later on.
        '   Check for all Required Fields in the incoming array since these are the easiest to find and correct.
        '   Check DataTypes 
        '   Check Range Limits
        '   Update Calculation and Aggregate Fields

        ' -- reference the incoming array to get field info by index
        ' -- reference all the fields and add the default values to the arrays.
        If ValidateDefaultValues(dataGrid) Then

            If ValidateRequiredFields(dataGrid) Then
                If ValidateDataTypes(dataGrid) Then
                    If ValidateRangeValues(dataGrid) Then
                        If UpdateFormulas(dataGrid) Then
                            retval = True
                        End If
                    End If
                End If
            End If
        End If

        Return retval
    End Function
    Public Function ValidateData(ByRef recordText As String, ByVal isNewRecord As Boolean) As Boolean
        Dim retval As Boolean = False

        ' - Process in this order for the fastest error detection:
        '   Set all the default values with no regard to the incoming fields.  This simplifies the entry for the user, and reduces data errors later on.
        '   Check for all Required Fields in the incoming array since these are the easiest to find and correct.
        '   Check DataTypes 
        '   Check Range Limits
        '   Update Calculation and Aggregate Fields

        ' -- reference the incoming array to get field info by index
        '    This routine includes the delimited string attached to a Tag box

        ' -- reference all the fields and add the default values to the arrays.
        If ValidateDefaultValues(recordText, isNewRecord) Then

            If ValidateRequiredFields(recordText) Then
                If ValidateDataTypes(recordText) Then
                    If ValidateRangeValues(recordText) Then
                        If UpdateFormulas(recordText) Then
                            retval = True
                        End If
                    End If
                End If
            End If
        End If

        Return retval
    End Function

    ' Apply the default values to the incoming array.
    Public Function ValidateDefaultValues(ByRef recordAry As Object(,)) As Boolean
        ' The default values and types are passed by field position, matching the columns of
        ' recordAry.
        Return AnyValidate.ValidateDefaultValues(recordAry, _fldDefaultAry, _fldTypeAry)
    End Function

    ' This routine includes the datagridview option for batch processing on incoming data
    Public Function ValidateDefaultValues(ByRef dataGrid As DataGridView) As Boolean
        Return AnyValidate.ValidateDefaultValues(dataGrid, _fldDefaultAry, _fldTypeAry)
    End Function

    ' This routine includes the delimited string attached to a Tag box
    Public Function ValidateDefaultValues(ByRef dataString As String, ByVal isNewRecord As Boolean) As Boolean
        ' -- When verifying a Tag Box, this function will be called seperately to ensure that the any newly created 
        '  field receives the proper default values.
        Dim retVal As Boolean = False
        ' Existing records skip the defaults step and count as passed, so their stored values are
        ' left as they are.
        If isNewRecord = False Then Return True
        ' Unlike the array and grid forms, no field types are passed here.
        retVal = AnyValidate.ValidateDefaultValues(dataString, _fldDefaultAry)
        Return retVal

    End Function

    ' Examine the incoming array for required fields.
    Public Function ValidateRequiredFields(ByRef recordAry As Object(,)) As Boolean
        Return AnyValidate.ValidateRequiredFields(recordAry, _fldReqAry, _fldNameAry, runQuietly)
    End Function

    ' This routine includes the datagridview option for batch processing on incoming data
    Public Function ValidateRequiredFields(ByRef dataGrid As DataGridView) As Boolean
        Return AnyValidate.ValidateRequiredFields(dataGrid, _fldReqAry, _fldNameAry, runQuietly)
    End Function
    ' This routine includes the delimited string attached to a Tag box
    Public Function ValidateRequiredFields(ByRef recordText As String) As Boolean
        Return AnyValidate.ValidateRequiredFields(recordText, _fldReqAry, _fldNameAry, runQuietly)
    End Function
    ' Examine the incoming array for valid data types.
    Public Function ValidateDataTypes(ByRef recordAry As Object(,)) As Boolean

        Return AnyValidate.ValidateDataTypes(recordAry, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function

    ' This routine includes the datagridview option for batch processing on incoming data
    Public Function ValidateDataTypes(ByRef dataGrid As DataGridView) As Boolean
        Return AnyValidate.ValidateDataTypes(dataGrid, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function

    ' This routine includes the delimited string attached to a Tag box
    Public Function ValidateDataTypes(ByRef recordText As String) As Boolean
        Return AnyValidate.ValidateDataTypes(recordText, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function
    ' Examine the incoming array for values within the allowed ranges.
    Public Function ValidateRangeValues(ByRef recordAry As Object(,)) As Boolean
        Return AnyValidate.ValidateRangeValues(recordAry, _fldRangeAry, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function
    ' This routine includes the datagridview option for batch processing on incoming data
    Public Function ValidateRangeValues(ByRef dataGrid As DataGridView) As Boolean
        Return AnyValidate.ValidateRangeValues(dataGrid, _fldRangeAry, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function
    ' This routine includes the delimited string attached to a Tag box
    Public Function ValidateRangeValues(ByRef recordText As String) As Boolean
        Return AnyValidate.ValidateRangeValues(recordText, _fldRangeAry, _fldTypeAry, _fldFormulaAry, runQuietly)
    End Function
    Public Function UpdateFormulas(ByRef recordAry As Object(,)) As Boolean
        ' find all of the fields that have a formula based on the field names in the formulas themselves.
        ' run the formulas and assign the values to the appropriate fields.

        AnyFormulas.CurrentUserID = Me._userID
        Return AnyFormulas.UpdateFormulas(recordAry, _fldFormulaAry, _fldNameAry, _connectionString, runQuietly)
    End Function

    ' This routine includes the datagridview option for batch processing on incoming data
    Public Function UpdateFormulas(ByRef dataGrid As DataGridView) As Boolean
        AnyFormulas.CurrentUserID = Me._userID
        Return AnyFormulas.UpdateFormulas(dataGrid, _fldFormulaAry, _fldNameAry, _connectionString, runQuietly)
    End Function
    ' This routine includes the delimited string attached to a Tag box
    Public Function UpdateFormulas(ByRef recordText As String) As Boolean
        Dim retval As Boolean = True
        ' The text becomes a one-row array: field n of "a|b|c" goes to recordAry(0, n), so the
        ' formula code sees the same layout as a single array record.
        Dim mrstAry() As String = recordText.Split(_delimPipe)
        Dim recordAry(0, mrstAry.GetUpperBound(0)) As Object
        Dim kk As Integer = 0
        Dim ex As Exception
        For kk = 0 To mrstAry.GetUpperBound(0)
            recordAry(0, kk) = mrstAry(kk)
        Next kk
        Try
            AnyFormulas.CurrentUserID = Me._userID
            retval = AnyFormulas.UpdateFormulas(recordAry, _fldFormulaAry, _fldNameAry, _connectionString, runQuietly)
            ' On False the caller's recordText is left unchanged. Only a successful run rewrites
            ' it, joined again with pipes.
            If retval Then
                ' Reset recordText to be the new array without the redundant mrst 0 index.
                recordText = ""
                For kk = 0 To recordAry.GetUpperBound(1)
                    recordText = recordText & recordAry(0, kk).ToString() & _delimPipe
                Next kk
                ' Trim the remaining delimPipe from the string
                recordText = recordText.Substring(0, recordText.Length - _delimPipe.Length)

            End If
        Catch ex
            retval = False
        Finally
            recordAry = Nothing
            mrstAry = Nothing
        End Try
        Return retval
    End Function

End Class
