Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Windows.Forms

' ' Class for application license registration and evaluation validation.


''' <summary>
''' Class for managing application license registration.
''' </summary>
''' <remarks>
''' Evaluates licensing information and handles validation of installation.
''' Informs user of licensing state and evaluation time left. 
''' Manages hidden registry section and license keys.
''' Provides security for license registration by checking 
''' for changes in system time and date settings.
''' </remarks>
Public NotInheritable Class AnyLicense

#Region "Class Variable  Declarations"

    'Constants for app registry settings.
    Private Const LICENSE_SECTION As String = "VTHost"
    Private Const LICENSE_VARIABLE As String = "{9A79AC6N3B4C799DE67DE8D9223FBF}"
    Private Const LICENSE_CONSTANT As String = "{77721C7900A43595064BB09A28FA25}"
    Private Const LICENSE_SECTION_HIDDEN As String = "Vector Monitor"
    Private Const LICENSE_NEW_INSTALL As Double = 34921

    ''' <summary>
    ''' Private class variable for License Section in app registry.
    ''' </summary>
    Private Shared _licenseSection As String = LICENSE_SECTION

    ''' <summary>
    ''' Private class variable for License Variable in app registry.
    ''' </summary>
    Private Shared _licenseVariable As String = LICENSE_VARIABLE

    ''' <summary>
    ''' Private class variable for License Constant in app registry.
    ''' </summary>
    Private Shared _licenseConstant As String = LICENSE_CONSTANT

    ''' <summary>
    ''' Private class variable for License Hidden Section in app registry.
    ''' </summary>
    Private Shared _licenseSectionHidden As String = LICENSE_SECTION_HIDDEN

    ''' <summary>
    ''' Private class variable for installation date of app registry.
    ''' </summary>
    Private Shared _licenseNewInstall As Double = LICENSE_NEW_INSTALL

    ''' <summary>
    ''' Private class variable for indicator if app is an eval version.
    ''' </summary>
    Private Shared _isEvalVersion As Boolean = False

#End Region 'Class Variable  Declarations

#Region "Class Constants & Properties"

    ''' <summary>
    ''' Property for getting/setting the application constant, LICENSE_SECTION or 
    ''' app company name entry in the 'Software' area of the registry.
    ''' </summary>
    Public Shared Property LicenseSection() As String
        'Access property returns private class variable.
        Get
            'Check character length of string.
            If _licenseSection.Length = 0 Then
                _licenseSection = LICENSE_SECTION
            End If
            Return _licenseSection
        End Get
        'Assignment property sets private class variable.
        Set(ByVal Value As String)
            _licenseSection = Value
        End Set
    End Property

    ''' <summary>
    ''' Property for getting/setting the application constant, LICENSE_VARIABLE or 
    ''' app key variable entry in the 'Software' area of the registry.
    ''' </summary>
    Public Shared Property LicenseVariable() As String
        'Access property returns private class variable.
        Get
            'Check character length of string.
            If _licenseVariable.Length = 0 Then
                _licenseVariable = LICENSE_VARIABLE
            End If
            Return _licenseVariable
        End Get
        'Assignment property sets private class variable.
        Set(ByVal Value As String)
            _licenseVariable = Value
        End Set
    End Property

    ''' <summary>
    ''' Property for getting/setting the application constant, LICENSE_CONSTANT or 
    ''' app key constant entry in the 'Software' area of the registry.
    ''' </summary>
    Public Shared Property LicenseConstant() As String
        'Access property returns private class variable.
        Get
            'Check character length of string.
            If _licenseConstant.Length = 0 Then
                _licenseConstant = LICENSE_CONSTANT
            End If
            Return _licenseConstant
        End Get
        'Assignment property sets private class variable.
        Set(ByVal Value As String)
            _licenseConstant = Value
        End Set
    End Property

    ''' <summary>
    ''' Property for getting/setting the application constant, LICENSE_SECTION_HIDDEN 
    ''' or hidden app alternate key entry in the 'Software' area of the registry.
    ''' </summary>
    Public Shared Property LicenseSectionHidden() As String
        'Access property returns private class variable.
        Get
            'Check character length of string.
            If _licenseSectionHidden.Length = 0 Then
                _licenseSectionHidden = LICENSE_SECTION_HIDDEN
            End If
            Return _licenseSectionHidden
        End Get
        'Assignment property sets private class variable.
        Set(ByVal Value As String)
            _licenseSectionHidden = Value
        End Set
    End Property

    ''' <summary>
    ''' Property for getting/setting the application constant, LICENSE_NEW_INSTALL or 
    ''' date of intial application installation.
    ''' </summary>
    Public Shared Property LicenseNewInstall() As Double
        'Access property returns private class variable.
        Get
            'Check integer value.
            If _licenseNewInstall = 0 Then
                _licenseNewInstall = LICENSE_NEW_INSTALL
            End If
            Return _licenseNewInstall
        End Get
        'Assignment property sets private class variable.
        Set(ByVal Value As Double)
            _licenseNewInstall = Value
        End Set
    End Property

    ''' <summary>
    ''' Property for getting boolean indicator if application is an eval version.
    ''' </summary>
    Public Shared ReadOnly Property IsEvaluationVersion() As Boolean
        Get
            Return _isEvalVersion
        End Get
    End Property

#End Region 'Class Constants & Properties

#Region "Class Method Declarations & Definitions"

    ''' <summary>
    ''' Function for creating Guid id keycodes for app license registration.
    ''' </summary>
    ''' <remarks>
    ''' Program code to create key codes on the Windows clipboard for a specific 
    ''' version of the application to be used during licensing process.
    ''' </remarks>
    ''' <param name="showSuccessMsg">Show a message when the key codes have been copied.</param>
    ''' <returns>Boolean indicator - true if creating key codes succeeded; 
    ''' false if failed.</returns>
    Public Shared Function GenerateKeyCodes(Optional ByVal showSuccessMsg As Boolean = True) As Boolean
        Dim boolReturn As Boolean = True
        Dim intCounter As Integer = 0
        Dim intPosition As Integer = 0

        Dim strKeyCodes() As String = Nothing
        Dim strCharCode() As String = Nothing
        Dim strCorrectCode() As String = Nothing
        Dim strAppName As String = ""
        Dim strCharValue As String = ""
        Dim strMessage As String = ""
        Dim strGuidID As String = ""
        Dim bolCharFound As Boolean = False
        Dim intCurrent As Integer = 0
        Dim intReset As Integer = 0

        'Initialize character positions to unique ascii codes.
        ReDim strCharCode(15)
        ReDim strCorrectCode(15)

        Try
            'Ask user for application name.
            strAppName = InputBox("Please enter the name of the application " & _
                "that will use these key codes. This should be the actual " & _
                "program name.", "Application Name")

            If strAppName.Length > 0 Then
                'Prepare user entered app name.
                strAppName = strAppName.Replace(" ", "")
                strAppName = strAppName.ToUpper

                Do
                    'Ask user how many key codes to generate.
                    strMessage = InputBox("How many key codes should we build?", "Key Codes", strMessage)

                    'Any application code entered?
                    If strMessage.Length > 0 Then
                        'Is user specified code value numeric?
                        If IsNumeric(strMessage) = True Then
                            'Do we have a valid value?
                            intCounter = Int32.Parse(strMessage)

                            If intCounter > 0 Then
                                'Resize arrays to number of items to process.
                                ReDim strKeyCodes(intCounter - 1)

                                'Loop through creation.
                                For intCurrent = 0 To intCounter - 1

                                    'Pick up a new code.
                                    strGuidID = CreateGuidID()

                                    ' Prepare to PROCESS the algorithm,
                                    ' which equals 16 unique character pairs.
                                    For intReset = 0 To strCharCode.GetUpperBound(0)
                                        ' take the next two characters
                                        strCharCode(intReset) = Microsoft.VisualBasic.Left(strGuidID, 2)
                                        strGuidID = Microsoft.VisualBasic.Right(strGuidID, Len(strGuidID) - 2)

                                        ' the algorithm
                                        strCorrectCode(intReset) = ""
                                    Next intReset

                                    ' Look across each character of the app name.
                                    For intReset = 1 To strAppName.Length
                                        ' load each character into strCharValue 
                                        strCharValue = Mid(strAppName, intReset, 1)

                                        ' convert to number
                                        strCharValue = Asc(strCharValue).ToString

                                        ' init - character not found
                                        bolCharFound = False

                                        ' search for it - if it's found, mark it!
                                        For intPosition = 0 To strCharCode.GetUpperBound(0)
                                            If strCharCode(intPosition) = strCharValue Then
                                                bolCharFound = True
                                                strCorrectCode(intPosition) = strCharValue
                                                Exit For
                                            End If
                                        Next intPosition

                                        ' if the character didn't exist in the list, 
                                        ' ignore numeric characters already in the 
                                        ' code; put the ascii code in that doesn't 
                                        ' already exist in the correct code, else 
                                        ' replace the character.
                                        If bolCharFound = False Then
                                            For intPosition = 0 To strCharCode.GetUpperBound(0)
                                                ' the correct code can only contain letters!
                                                ' notice this callout - algorithm could be 
                                                ' more interesting by allowing numbers to 
                                                ' exist in the correct code...

                                                If Not IsNumeric(strCharCode(intPosition)) AndAlso strCorrectCode(intPosition) = "" Then
                                                    strCharCode(intPosition) = strCharValue
                                                    strCorrectCode(intPosition) = strCharValue
                                                    Exit For
                                                End If
                                            Next intPosition
                                        End If
                                    Next intReset

                                    ' fill the once empty out list with our new code
                                    strGuidID = ""
                                    For intPosition = strCharCode.GetUpperBound(0) To 0 Step -1
                                        strGuidID = strGuidID & strCharCode(intPosition)
                                    Next

                                    'Must pass validation check.
                                    If ValidateEnteredKey(strGuidID, strAppName) = True Then
                                        'Put valid code in a string array.
                                        strKeyCodes(intCurrent) = strGuidID
                                    Else
                                        intCurrent = intCurrent - 1
                                    End If
                                Next intCurrent

                                'Append name to front of key codes.
                                For intCurrent = 0 To strKeyCodes.GetUpperBound(0)
                                    strKeyCodes(intCurrent) = strAppName & vbTab & strKeyCodes(intCurrent)
                                Next

                                'Join all key codes in the array together.
                                strGuidID = Join(strKeyCodes, vbCrLf)

                                'Copy key codes to Windows clipboard.
                                My.Computer.Clipboard.SetText(strGuidID)

                                If showSuccessMsg Then
                                    ShowInfoMessage("The keycodes have been copied to the Windows Clipboard.")
                                End If

                                'Out of do loop.
                                Exit Do
                            Else
                                'Display message to user.
                                ShowErrorMessage(strMessage & " is not a valid number.")

                                'Out of do loop.
                                Exit Do
                            End If
                        Else
                            'Display message to user.
                            ShowErrorMessage(strMessage & " is not a number.")
                        End If
                    Else
                        Exit Do
                    End If
                Loop Until strMessage.Length <= 0
            End If
        Catch ex As Exception
            'Message to user.
            ShowErrorMessage("GenerateKeyCodes() Failed! " & vbCrLf & ex.ToString)

            'Indicate failure.
            boolReturn = False
        Finally
            'Clear memory.
            strKeyCodes = Nothing
            strCharCode = Nothing
            strCorrectCode = Nothing
        End Try

        'Return success or failure.
        Return boolReturn

    End Function

    ''' <summary>
    ''' Function for validating licensing stored in the registry 
    ''' per the application's alloted evaluation time.
    ''' </summary>
    ''' <param name="licenseKey">Name of the registry license key of the application.</param>
    ''' <param name="licenseDays">Number of evaluation days allowed before 
    ''' registration is required.</param>
    ''' <param name="appName">Name of the application for appearance in dialogs.</param>
    ''' <param name="purchaseInfo">Custom information message about licensing for users.</param>
    ''' <returns>Boolean indicator - true if allowed to run app; false if not.</returns>
    ''' <remarks>
    ''' Function is meant to be called from the Form Load or equivalent procedures.
    ''' Returning a boolean false should end the application; a true should allow 
    ''' the application to continue running.
    ''' Stores values in the registry encrypted with the EncryptText function.
    ''' </remarks>
    Public Shared Function ValidateLicense(ByVal licenseKey As String, ByVal licenseDays As Integer, _
        ByVal appName As String, ByVal purchaseInfo As String) As Boolean

        Dim boolReturn As Boolean = True
        Dim intDaysLeft As Integer = licenseDays

        'Variables used as index readings.
        Dim intDaysToday As Double = DateAndTime.Today.ToOADate
        Dim intDaysInstalled As Double = 0
        Dim intDaysFromRegistry As Double = 0

        Dim strLicenseHidden As String = "'"
        Dim strPromptMsg As String = ""
        Dim strLicenseRegistry As String = ""
        Dim strHiddenKey As String = licenseKey.Substring(0, licenseKey.Length - 5) + "XXXX}"

        'The version is not an evaluation version, set it false.
        _isEvalVersion = False

        'Set the app registry key.
        AnyRegistry.RegistryAppName = "Software\" & LicenseSection & "\" & licenseKey

        Try

            '1. Check the registry for a licensing variable.

            '// Look for the named variable in the registry.
            strLicenseRegistry = AnyRegistry.ReadRegistry(licenseKey, "", "")
            If strLicenseRegistry.Length = 0 Then
                ' Normal variable is blank, look for the hidden variable.
                strLicenseRegistry = GetHiddenRegistryLicense(licenseKey)
                If strLicenseRegistry.Length = 0 Then
                    '// This must be a clean install.
                    strLicenseRegistry = LicenseNewInstall.ToString
                Else
                    '// Take the date from the hidden registry and write it to the NAMED variable.
                    AnyRegistry.WriteRegistry(LicenseVariable, strLicenseRegistry, "")

                    'Decrypt value.
                    strLicenseRegistry = EncryptText(strLicenseRegistry)

                End If
            Else
                '// We have a value; decrypt it.
                strLicenseRegistry = EncryptText(strLicenseRegistry)
            End If

            'A registered install has 32 character license in the license variable
            '2. Determine if a valid registry variable was created
            If strLicenseRegistry.Length > 0 Then
                If IsNumeric(strLicenseRegistry) And strLicenseRegistry.Length < 32 Then

                    '// Set a variable value to compare to the retrieved registry value.
                    intDaysFromRegistry = CDbl(strLicenseRegistry)

                    'Is there a valid licensekey registry variable?
                    Select Case intDaysFromRegistry
                        Case LicenseNewInstall 'This variable has NOT been set, and the LicenseKey variable was not found.

                            '3. Set the variable in the registry as the current time stamp, notifying user of the eval period
                            '4. Create a new hidden variable and store the hidden variable entry in the registry 
                            ' encrypted with the EncryptText function.
                            strLicenseRegistry = intDaysToday.ToString

                            'Encrypt value.
                            strLicenseRegistry = EncryptText(strLicenseRegistry)

                            If AnyRegistry.WriteRegistry(LICENSE_VARIABLE, strLicenseRegistry, "") = False Then
                                'Set message for user registration.
                                strPromptMsg = "Unable to register licensing information. " & purchaseInfo

                                'Show warning to user.
                                ShowErrorMessage(strPromptMsg)

                                'Set function to return false and app will end.
                                boolReturn = False
                            Else
                                'Add this timestamp to the hidden variable.
                                WriteHiddenLicenseRegistry(licenseKey, strLicenseRegistry)
                            End If

                            'Set message for user registration.
                            strPromptMsg = "You have " & licenseDays.ToString & " days remaining for evaluating " & appName & ". " & _
                                    purchaseInfo & vbCrLf & "Or, if you've already purchased " & appName & _
                                    ", you can enter the License Key displayed on your License Agreement."

                            'Indicate this is an eval version.
                            _isEvalVersion = True

                            'Show evaluation days info to user.
                            ShowInfoMessage(strPromptMsg)

                            'Prompt user to register now or later.
                            strPromptMsg = "Do you have a License Key to enter at this time?"

                            'Ask user for key code.
                            If PromptUserToEnterProductKey(appName, strPromptMsg, licenseKey) = True Then
                                'Success message.
                                ShowInfoMessage("You have successfully registered this product!")

                                'Indicate this is NOT an eval version now.
                                _isEvalVersion = False
                            End If
                        Case Else
                            'App has been run before at least once, but maybe not registered.
                            '// 5.1 Valid license variable was found. Load days since program was 
                            '     installed from the registry and compare it with the hidden variable.
                            '     If the times do not match then the person has changed their system 
                            '     times, annoying, but this is correct.

                            'Set boolean flag.
                            boolReturn = True

                            'Get the first instance of the install date from the hidden key.
                            strLicenseHidden = GetHiddenRegistryLicense(strHiddenKey)

                            'Decrypt value.
                            strLicenseHidden = EncryptText(strLicenseHidden)

                            'Do we have an original installation date from hidden registry?
                            If IsNumeric(strLicenseHidden) And strLicenseHidden.Length < 32 Then

                                intDaysInstalled = CDbl(strLicenseHidden)

                                'Is the compare date larger than our original install date?
                                If intDaysInstalled > intDaysToday Then

                                    'Set message for user registration.
                                    strPromptMsg = "The evaluation period for " & appName & _
                                        " has been cancelled as it appears the system date " & _
                                        "has been changed. Do you have a License Key to enter at this time?"

                                    'Ask user for key code.
                                    If PromptUserToEnterProductKey(appName, strPromptMsg, licenseKey) = False Then
                                        'Show warning to user.
                                        ShowInfoMessage(purchaseInfo)

                                        'Indicate app has act of tampering to trick software.
                                        _isEvalVersion = True

                                        'Set boolean flag.
                                        boolReturn = False
                                    Else
                                        ShowInfoMessage("You have successfully registered this product!")

                                        'Reset if successfully registered.
                                        _isEvalVersion = False

                                        'Set boolean flag.
                                        boolReturn = True
                                    End If
                                End If
                            End If

                            'Is there still time to use the eval version available?
                            If boolReturn = True Then
                                'Indicate app is ok to run for eval period.
                                _isEvalVersion = True

                                'Find days remaining after deducting days installed from days available.
                                intDaysLeft = licenseDays - (CType(intDaysToday, Integer) - _
                                        CType(intDaysFromRegistry, Integer))

                                Select Case intDaysLeft
                                    Case Is < 0
                                        'Update message to user.
                                        strPromptMsg = "This evaluation version has expired! "

                                        'Set boolean flag.
                                        boolReturn = False
                                    Case 0
                                        'Update message to user.
                                        strPromptMsg = "Today is the last evaluation day " & _
                                            "for " & appName & ". "
                                    Case Is <= licenseDays
                                        'Update message to user.
                                        strPromptMsg = "You have " & intDaysLeft.ToString & _
                                            " evaluation days remaining for " & appName & ". "
                                    Case Else
                                        'Update message to user.
                                        strPromptMsg = "This evaluation version has expired! "

                                        'Set boolean flag.
                                        boolReturn = False
                                End Select

                                'Any days remaining?
                                If boolReturn = True Then
                                    'Create the hidden value if it does not exist again.
                                    strLicenseHidden = intDaysToday.ToString

                                    'Encrypt value.
                                    strLicenseHidden = EncryptText(strLicenseHidden)

                                    'Save new hidden timestamp in registry.
                                    WriteHiddenLicenseRegistry(strHiddenKey, strLicenseHidden)

                                    'Prepare to ask for user key codes.
                                    strPromptMsg &= " Do you have a License Key to enter at this time?"

                                    'Ask user for key code.
                                    If PromptUserToEnterProductKey(appName, strPromptMsg, licenseKey) = False Then
                                        'Show warning to user.
                                        ShowInfoMessage(purchaseInfo)

                                        'Set boolean flag.
                                        boolReturn = True
                                    Else
                                        ShowInfoMessage("You have successfully registered this product!")

                                        'Reset if successfully registered.
                                        _isEvalVersion = False

                                        'Set boolean flag.
                                        boolReturn = True
                                    End If
                                Else
                                    'Prepare to ask for user key codes.
                                    strPromptMsg &= " Do you have a License Key to enter at this time?"

                                    'Ask user for key code.
                                    If PromptUserToEnterProductKey(appName, strPromptMsg, licenseKey) = False Then
                                        'Show warning to user.
                                        ShowInfoMessage(purchaseInfo)

                                        'Indicate app has expired.
                                        _isEvalVersion = True

                                        'Set boolean flag.
                                        boolReturn = False
                                    Else
                                        ShowInfoMessage("You have successfully registered this product!")

                                        'Reset if successfully registered.
                                        _isEvalVersion = False

                                        'Set boolean flag.
                                        boolReturn = True
                                    End If
                                End If
                            End If
                    End Select
                ElseIf strLicenseRegistry.Length = 32 Then
                    'If 32 characters assume key code entered - else likely a hack.
                    'This indicates a registered install
                    boolReturn = True

                    'Don't need to turn off eval version flag, but message for effect.
                    strPromptMsg = ""
                End If
            End If

        Catch ex As Exception
            boolReturn = False

            'Show error message.
            ShowErrorMessage("Unable to validate license registration. " & vbCrLf & _
                ex.Message & vbCrLf & ex.ToString)
        Finally
            'Clean out app registry.
            AnyRegistry.RegistryAppName = ""
        End Try

        Return boolReturn
    End Function

#Region "Class Private Methods"

    Private Shared Function AskUserForLicenseKey(ByVal appName As String) As Boolean
        Dim boolReturn As Boolean = True
        Dim strMessage As String = ""

        Do
            'Ask user for key codes.
            strMessage = InputBox("Please enter the product registration key exactly as it's displayed on your license agreement.", "Enter Product Registration Key", strMessage)

            'Has the user entered a key?
            If strMessage.Length > 0 Then
                'Check keycode entered by user.
                If ValidateEnteredKey(strMessage, appName) = True Then
                    Exit Do
                Else
                    'Notify user of incorrect key code.
                    ShowErrorMessage("This is an incorrect keycode; " & _
                        "please enter the product registration key exactly as it's displayed on your license agreement.")
                End If
            Else
                'Set boolean flag.
                boolReturn = False

                'Quit.
                Exit Do
            End If
        Loop

        Return boolReturn
    End Function

    ''' <summary>
    ''' Function for checking the passed key code and application name 
    ''' from the user sent by this application program.
    ''' </summary>
    ''' <param name="keyCode">The key code sent by the user.</param>
    ''' <param name="appName">The name of the application requesting the license evaulation.</param>
    ''' <returns>Boolean indicator - true if key code correct; false if not.</returns>
    Private Shared Function ValidateEnteredKey(ByVal keyCode As String, ByVal appName As String) As Boolean
        Dim boolReturn As Boolean = True
        Dim strCharValue As String = ""
        Dim intPosition As Integer = 0

        If keyCode.Length = 32 Then

            'Prepare user entered app name.
            appName = appName.ToUpper
            appName = appName.Replace(" ", "")
            keyCode = keyCode.ToUpper     'uppercase the code

            ' use the same code key generator
            ' first the ASCII character code list
            ' the char codes as numbers

            For intPosition = 1 To appName.Length
                '-load the chars into the char value
                strCharValue = Mid(appName, intPosition, 1)

                '-convert to number
                strCharValue = Asc(strCharValue).ToString
                If InStr(keyCode, strCharValue, CompareMethod.Binary) = 0 Then boolReturn = False
            Next intPosition

        Else
            boolReturn = False
        End If

        Return boolReturn
    End Function

    Private Shared Function PromptUserToEnterProductKey(ByVal appName As String, _
            ByVal userPrompt As String, ByVal regKey As String) As Boolean
        Dim boolReturn As Boolean = False
        Dim strRegValue As String = ""

        Try
            If AskUserYesNo("Register " & appName & "?", userPrompt) = True Then
                'Ask user for key code.
                If AskUserForLicenseKey(appName) = True Then
                    'Set boolean flag.
                    boolReturn = True

                    'Create a license guid.
                    strRegValue = CreateGuidID()

                    'Encrypt value.
                    strRegValue = EncryptText(strRegValue)

                    'Save value in registry.
                    boolReturn = AnyRegistry.WriteRegistry(regKey, strRegValue, "")
                End If
            End If
        Catch ex As Exception
            boolReturn = False
        End Try

        Return boolReturn

    End Function

#End Region '

#Region "Hidden License Entries"

    ''' <summary>
    ''' Function for reading hidden section licensing information from the registry 
    ''' indicated by the parameter passed to the function.
    ''' </summary>
    ''' <param name="sectionName">Name of the hidden section registry entry to find.</param>
    ''' <returns>String licensing information from registry entry in the alternate section.</returns>
    Private Shared Function GetHiddenRegistryLicense(ByVal sectionName As String) As String
        Dim strReturn As String = ""
        Dim strOriginalKey As String = AnyRegistry.RegistryAppName

        Try
            'Load the hidden registry value.
            AnyRegistry.RegistryAppName = "Software\" & LicenseSectionHidden & "\" & sectionName
            strReturn = AnyRegistry.ReadRegistry(LicenseConstant, "", "")
        Catch ex As Exception
            'Likely an error due to missing key.
            strReturn = ""
        Finally
            'Restore the original key now.
            AnyRegistry.RegistryAppName = strOriginalKey
        End Try

        Return strReturn
    End Function

    ''' <summary>
    ''' Function for saving a value of the application registration in the 
    ''' hidden section of the registry.
    ''' </summary>
    ''' <param name="sectionName">String containing the name of the hidden section entry to set.</param>
    ''' <param name="regValue">String containing the value to save to the hidden registry.</param>
    ''' <returns>Boolean indicator - true if hidden information created/saved; false if not.</returns>
    Private Shared Function WriteHiddenLicenseRegistry(ByVal sectionName As String, ByVal regValue As String) As Boolean
        Dim boolReturn As Boolean = True
        Dim strOriginalKey As String = AnyRegistry.RegistryAppName

        Try
            'Write to the hidden registry value.
            AnyRegistry.RegistryAppName = "Software\" & LicenseSectionHidden & "\" & sectionName
            boolReturn = AnyRegistry.WriteRegistry(LicenseConstant, regValue, "")
        Catch ex As Exception
            'Likely an error due to missing key.
            boolReturn = False
        Finally
            'Restore the original key now.
            AnyRegistry.RegistryAppName = strOriginalKey
        End Try

        Return boolReturn
    End Function

#End Region 'Hidden License Entries

#Region "Utiltiy Functions"

    ''' <summary>
    ''' Subroutine for notifying user if error message.
    ''' </summary>
    ''' <param name="strMessage">The message to display to user.</param>
    Private Shared Sub ShowErrorMessage(ByVal strMessage As String)
        'Display error box.
        MessageBox.Show(strMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Subroutine for notifying user if information message.
    ''' </summary>
    ''' <param name="strMessage">The message to display to user.</param>
    Private Shared Sub ShowInfoMessage(ByVal strMessage As String)
        'Display information box.
        MessageBox.Show(strMessage, "More Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Function for creating unique key codes.
    ''' </summary>
    ''' <returns>String containing unique GUID item.</returns>
    ''' <remarks>Creates key codes for registration</remarks>
    Private Shared Function CreateGuidID() As String
        Dim strReturn As String = ""

        Try
            'Grab our really unique key.
            strReturn = System.Guid.NewGuid.ToString()

            'No need for the dash.
            strReturn = Replace(strReturn, "-", "")

            'Convert the string into uppercase.
            strReturn = strReturn.ToUpper()
        Catch ex As Exception
            ShowErrorMessage("CreateGuidID() Failed!" & vbCrLf & ex.ToString)

            'Indicate failure.
            strReturn = ""
        End Try

        'Return target GUID.
        Return strReturn

    End Function

    ''' <summary>
    ''' Function for encrypting/decryption of registry items.
    ''' </summary>
    ''' <param name="valueText">Value of target text to encrypt.</param>
    ''' <returns>Encrypted string item.</returns>
    ''' <remarks>Uses process of simply rotating the ascii values of the each character.
    ''' Used for writing to and reading from the registry.</remarks>
    Private Shared Function EncryptText(ByVal valueText As String) As String
        Dim strChar As String = ""
        Dim intChar As Integer = 0

        ' SIMPLY ROTATE THE ASCII NUMBER TO ENCODE.
        ' TO DECODE, ROTATE THE OPPOSITE DIRECTION

        For intChar = 1 To valueText.Length
            ' if it's a low ascii value, add 128
            If Asc(Mid(valueText, intChar, 1)) < 128 Then
                strChar = CStr(Asc(Mid(valueText, intChar, 1)) + 128)
            ElseIf Asc(Mid(valueText, intChar, 1)) > 128 Then
                strChar = CStr(Asc(Mid(valueText, intChar, 1)) - 128)
            End If

            ' SAVE THE ENCRYPTED CHARS BACK IN THE VARIABLE!
            Mid(valueText, intChar, 1) = Chr(CInt(strChar))

        Next

        Return valueText

    End Function

    ''' <summary>
    ''' Uses a messagebox asking the user a yes/no question.
    ''' </summary>
    ''' <param name="formCaption">Caption to appear in the title bar of the 
    ''' messagebox to display.</param>
    ''' <param name="formMessage">Message to user asking them to click 
    ''' a yes/no button.</param>
    ''' <returns>Boolean indicator - true if user clicks yes; else, false.</returns>
    Private Shared Function AskUserYesNo(ByVal formCaption As String, _
                              ByVal formMessage As String) As Boolean
        Dim boolReturn As Boolean = False

        If MessageBox.Show(formMessage, formCaption, MessageBoxButtons.YesNo, _
            MessageBoxIcon.Question) = DialogResult.Yes Then

            boolReturn = True
        End If

        Return boolReturn
    End Function

#End Region 'Utiltiy Functions

#End Region 'Class Method Declarations & Definitions

End Class 'AnyLicense
