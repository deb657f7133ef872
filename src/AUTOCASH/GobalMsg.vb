' Holds the titles and body texts of the program's alert and confirmation boxes as string
' constants, grouped by area: logon and password, record lookup and files, field validation,
' amounts and accounts, batches and import. Most messages are a pair sharing a suffix: a short MT_
' title and a sentence-length MC_ body. Being Const members of a module, they are visible
' project-wide without qualification, and their values are compiled into each place that uses
' them. Option Explicit On makes every variable in the file need a declaration.
Option Explicit On

''' <summary>
''' Titles and bodies are paired by suffix only; nothing in the code links an MT_ to its MC_, so a
''' renamed or added message must keep both names in step.
''' </summary>
Module GobalMsg 'Gobal Messages for alert message and confirmation
    Public Const MT_INVALID_USER As String = "Invalid User"
    Public Const MC_INVALID_USER As String = "User ID. or password not recognized in the system.  Please retry"
    Public Const MT_NEW_USERID As String = "New User ID."
    Public Const MC_NEW_USERID As String = "Please change the default password for this new user ID."
    Public Const MT_USERID_IN_USE As String = "User ID. in Use"
    Public Const MC_USERID_IN_USE As String = "User ID. is already used in another workstation.  Please log off in another workstation first."
    Public Const MT_SPACE_PASSWORD As String = "Space Not Allowed"
    Public Const MC_SPACE_PASSWORD As String = "Spaces are not allowed in password.  Please retry."
    Public Const MT_SHORT_PASSWORD As String = "Password too Short"
    ''' <summary>
    ''' The 4-character minimum is literal text, not derived from any shared value, so a change to
    ''' the length rule means editing this wording too.
    ''' </summary>
    Public Const MC_SHORT_PASSWORD As String = "Input password is less than 4 characters.  Please input a longer one."
    Public Const MT_MISMATCH_PASSWORD As String = "Two Passwords Not the Same"
    Public Const MC_MISMATCH_PASSWORD As String = "Two new passwords input do not match.  Please retry."
    Public Const MT_SAME_PASSWORD As String = "Password Same as Current One"
    Public Const MC_SAME_PASSWORD As String = "Input password is the same as current one.  Please change to a new one"
    Public Const MT_MANY_INVALID_LOGON As String = "Too Many Invalid Logon"
    ''' <summary>
    ''' Likewise the limit of 3 failed attempts is fixed in this string.
    ''' </summary>
    Public Const MC_MANY_INVALID_LOGON As String = "You have key in incorrect password 3 times; your user ID is disabled!"
    Public Const MT_EXPIRED_PASSWORD As String = "Password Expired"
    Public Const MC_EXPIRED_PASSWORD As String = "Your password has been expired.  Please change it."
    Public Const MT_INVALID_SUPERVISOR As String = "Invalid Supervisor"
    Public Const MC_INVALID_SUPERVISOR As String = "Input supervisor ID. is not allowed to perform the current override action.  Please retry with another supervisor ID."
    Public Const MT_INVALID_PASSWORD As String = "Invalid Password"
    Public Const MC_INVALID_PASSWORD As String = "Password is invalid.  Please retry"
    Public Const MT_DEL_CURRENT_USER As String = "Delete User"
    Public Const MC_DEL_CURRENT_USER As String = "Delete current user is prohibited."
    Public Const MT_USER_ALREADY_EXIST As String = "User Already Exist"
    Public Const MC_USER_ALREADY_EXIST As String = "The User ID is already existed in system. Please re-enter. "
    Public Const MT_BLOCKED_USER As String = "User Blocked"
    Public Const MC_BLOCKED_USER As String = "The User ID is blocked. Please contact the administrator."

    Public Const MT_RECORD_NOT_FOUND As String = "Record Not Found"
    Public Const MC_RECORD_NOT_FOUND As String = "Record specified not found in system.  Please try with another record."
    Public Const MT_NO_MATCH_RECORD As String = "No Matching Records"
    Public Const MC_NO_MATCH_RECORD As String = "No records in the system match with the specified criteria!"
    Public Const MT_TOO_MANY_RECORD As String = "Too Many Records"
    Public Const MC_TOO_MANY_RECORD As String = "The resulting list is very large; only exact match searching is performed."
    Public Const MT_DB_NOT_READY As String = "Database Not Ready"
    Public Const MC_DB_NOT_READY As String = "Initialization steps for database not performed.  Please inform EDP Operator."
    Public Const MT_RECORD_EXIST As String = "Record Already Exist"
    Public Const MC_RECORD_EXIST As String = "Record with the same ID. already exists.  Please retry with another ID."
    Public Const MT_NO_SELECTED_RECORD As String = "No Record Selected"
    Public Const MC_NO_SELECTED_RECORD As String = "No record selected. Please retry."
    Public Const MT_NO_RECORD As String = "No Record"
    Public Const MC_NO_RECORD As String = "No record in the system."
    Public Const MT_INVALID_DIR As String = "Invalid Directory"
    Public Const MC_INVALID_DIR As String = "The specified directory is not existed. Please re-enter."
    ''' <summary>
    ''' The title reads 'Import Data' rather than naming the problem; the mismatch detail is only in
    ''' the body.
    ''' </summary>
    Public Const MT_TXTYPE_MISMATCH As String = "Import Data"
    Public Const MC_TXTYPE_MISMATCH As String = "Transaction type mismatch. Please try with another file."
    Public Const MT_FILE_NOT_EXIST As String = "File Not Exist"
    Public Const MC_FILE_NOT_EXIST As String = "File specified not found in system.  Please try with another file."
    Public Const MT_CONFIRM_INPUT As String = "Confirm Input"
    Public Const MC_CONFIRM_INPUT As String = "Are you sure about the input ?"
    Public Const MT_CONFIRM_DELETE As String = "Confirm Delete"
    Public Const MC_CONFIRM_DELETE As String = "Are you sure about the deletion ?"

    Public Const MT_NON_NUMERIC As String = "Non-Numeric Input"
    Public Const MC_NON_NUMERIC As String = "Input data is not numeric.  Please retry."
    Public Const MT_REQUIRED_FIELD As String = "Field Required"
    Public Const MC_REQUIRED_FIELD As String = "Field must not be blank."
    Public Const MT_RANGE_ERROR As String = "Input Out of Range"
    ''' <summary>
    ''' The body stops at an open parenthesis, so the caller must append the bounds and the closing
    ''' bracket; for example, appending "1 to 99)" gives '... (The range is from 1 to 99)'.
    ''' </summary>
    Public Const MC_RANGE_ERROR As String = "Input number is out of range.  Please retry with another number. (The range is from "
    Public Const MT_INVALID_DATE As String = "Invalid Date"
    Public Const MC_INVALID_DATE As String = "Input date is not a valid date.  Please retry."
    Public Const MT_INVALID_DATE_RANGE As String = "Invalid Date Range"
    Public Const MC_INVALID_DATE_RANGE As String = "Beginning of date range is after the ending date.  Please input another date(s)."
    Public Const MT_INVALID_LENGTH As String = "Invalid Field Length"
    ''' <summary>
    ''' This body has the same open ending as MC_RANGE_ERROR: the caller appends the required length
    ''' and ')', for example giving '... (The field length should be 8)'.
    ''' </summary>
    Public Const MC_INVALID_LENGTH As String = "Input field is too short.  Please amend the input. (The field length should be "
    Public Const MT_INVALID_NO_RANGE As String = "Invalid Number Range"
    Public Const MC_INVALID_NO_RANGE As String = "Input number range should be within one underwriting year.  Please reinput the number range."
    Public Const MT_INVALID_PERCENTAGE As String = "Invalid Percentage"
    Public Const MC_INVALID_PERCENTAGE As String = "Total of the input percentages exceeds 100%.  Please revise inputs."
    Public Const MT_RECORD_NOT_SELECTED As String = "Record not selected"
    Public Const MC_RECORD_NOT_SELECTED As String = "Please select an entry in the current dropdown list."
    Public Const MT_NO_AMENDMENT_DONE As String = "No Amendment"
    Public Const MC_NO_AMENDMENT_DONE As String = "There is no amendment done for any fields.  Either change a field or press <CANCEL> to exit the screen."
    Public Const MT_INVALID_INPUT As String = "Invalid Input"
    Public Const MC_INVALID_INPUT As String = "Invalid Input."
    ''' <summary>
    ''' The title and body are identical here and in the next pair, so the box shows the same words
    ''' twice.
    ''' </summary>
    Public Const MT_PRINT_INPUT As String = "Printing aborted!"
    Public Const MC_PRINT_INPUT As String = "Printing aborted!"
    Public Const MT_PRINTCPD_INPUT As String = "Printing Completed!"
    Public Const MC_PRINTCPD_INPUT As String = "Printing Completed!"

    ''' <summary>
    ''' This has the same title text as MT_REQUIRED_FIELD, so the two boxes differ only in the body;
    ''' a title change meant for both has to be made twice.
    ''' </summary>
    Public Const MT_ZERO_FIELD As String = "Field Required"
    Public Const MC_ZERO_FIELD As String = "Field must not be zero."
    Public Const MT_CONFIRM_DEL_AMT As String = "Confirm Delete Amount"
    Public Const MC_CONFIRM_DEL_AMT As String = "Are you sure to delete the amount ?"
    Public Const MT_INVALID_AC As String = "Invalid Account Number"
    Public Const MC_INVALID_AC As String = "Invalid account number"
    ''' <summary>
    ''' Neither this nor the next line has an MT_ partner, unlike most entries. The two accepted
    ''' codes are literal text, so changing the accepted codes means editing this string.
    ''' </summary>
    Public Const MC_INVALID_BK_CODE As String = "Bank code is invalid. (Must be 016 or 052 only)"
    Public Const MC_INVALID_BR_CODE As String = "Branch code is invalid"

    ''' <summary>
    ''' This has the same title text as MT_RECORD_EXIST; only the body mentions batches.
    ''' </summary>
    Public Const MT_BATCH_REC_EXIST As String = "Record Already Exist"
    Public Const MC_BATCH_REC_EXIST As String = "Batch with the same ID already exists.  Please retry with another ID."
    Public Const MT_INVALID_BATCH_ID As String = "Invalid Batch ID"
    ''' <summary>
    ''' This is the body for MT_INVALID_BATCH_ID despite the differing suffix; the 5-character
    ''' length is literal text.
    ''' </summary>
    Public Const MC_BATCH_ID_LEN As String = "The length of Batch ID must be 5 characters."
    ''' <summary>
    ''' Title only: this module has no MC_INVALID_CHARACTER body, so the caller supplies its own
    ''' text.
    ''' </summary>
    Public Const MT_INVALID_CHARACTER As String = "Invalid Character"

    Public Const MT_INVALID_FILE_FORMAT As String = "Invalid File Format"
    Public Const MC_INVALID_FILE_FORMAT As String = "The import file format is invalid"
    ''' <summary>
    ''' MT_SYSTEM_ERROR likewise has only a title, leaving the body text to the caller.
    ''' </summary>
    Public Const MT_SYSTEM_ERROR As String = "System Error"

End Module
