' Holds shared state and helpers for the add-in: Outlook interop references, account and option
' fields used across the forms, the path of the per-user template file, and the main window
' currently open. It also has a reversible text scrambling pair. MyEncrypt turns a string into hex
' digits and MyDecrypt turns those digits back, both stepping through the same key string one
' character at a time.
Imports Microsoft.Win32

Module OLMainMdl
    Public Const RegistryKeyString = "SMSForOutlook"
    Public Const MailAddressString = "sms@sms.example"

    Public Const EVAL_ACCOUNT = "Evaluation"
    Public Const AllowMMS As Short = 0
    Public Const MAXMSG As Short = 160

    Public olApp As Microsoft.Office.Interop.Outlook.Application
    Public olNS As Microsoft.Office.Interop.Outlook.NameSpace
    Public olAL As Microsoft.Office.Interop.Outlook.AddressList
    Public olAE As Microsoft.Office.Interop.Outlook.AddressEntry
    Public olMail As Microsoft.Office.Interop.Outlook.MailItem
    Public oXL As Microsoft.Office.Interop.Outlook.Application

    Public AppPath As String = My.Application.Info.DirectoryPath
    ''' <summary>
    ''' This path is built once from the current user's application data folder; the templates form
    ''' reads and overwrites this file.
    ''' </summary>
    Public TemplateFileName As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\TSSMSTemplates.txt"
    Public myFrmRef As OLMain

    Public Account As String
    Public Password As String
    Public MailAddress As String
    Public SaveSent As String
    Public DefaultContacts As String
    Public NamePrefix As String
    Public ReplaceName As String
    Public GlobName As String
    Public MasterDom As String
    Public AllowEvaluation As Short

    Public colAdressFolders As Collection
    Public colAdressFoldersTag As Collection
    Public colDistList As Collection
    
    Public Function MyDecrypt(ByRef inpw As String) As String
        Dim strIn As String
        Dim strOut As String
        Dim intStrOutPos As Short
        Dim bytChars() As Byte
        Dim strWork As String
        Dim i As Integer

        strIn = inpw
        strWork = "ENCRYPTION_KEY_PLACEHOLDER_000000"
        intStrOutPos = 1

        ' Each byte takes two hex digits, so the array has Len/2 entries; for example, "4142"
        ' gives bytes 65 and 66, which later become two output characters.
        ReDim bytChars(Len(strIn) \ 2 - 1)
        For i = 1 To Len(strIn) Step 2
            bytChars(i \ 2) = CByte("&H" & Mid$(strIn, i, 2))
        Next i
        strIn = System.Text.Encoding.Unicode.GetString(bytChars)
        intStrOutPos = 1
        strOut = ""
        For i = 0 To UBound(bytChars)
            ' Undoes MyEncrypt's addition by subtracting the key character at the same position;
            ' the position wraps back to 1 after 32, matching MyEncrypt.
            strOut = strOut & Chr(bytChars(i) - Asc(Mid$(strWork, intStrOutPos, 1)))
            intStrOutPos = CShort(intStrOutPos + 1)
            If intStrOutPos > 32 Then intStrOutPos = 1
        Next i
        MyDecrypt = strOut
    End Function

    Public Function MyEncrypt(ByRef inpw As String) As String
        Dim strIn As String
        Dim strOut As String
        Dim strWork As String
        Dim intStrOutPos As Integer
        Dim strTemp As String
        Dim i As Integer

        intStrOutPos = 1
        strWork = "ENCRYPTION_KEY_PLACEHOLDER_000000"
        strIn = inpw
        strTemp = ""

        For i = 1 To Len(strIn)
            ' Each character code is raised by the code of the key character at the same position,
            ' which wraps back to 1 after 32 characters.
            strTemp = strTemp & Chr(Asc(Mid$(strIn, i, 1)) + Asc(Mid$(strWork, intStrOutPos, 1)))
            intStrOutPos = intStrOutPos + 1
            If intStrOutPos > 32 Then intStrOutPos = 1
        Next i
        strOut = ""
        For i = 1 To Len(strTemp)
            ' Hex writes each shifted code as digits; for example, code 200 becomes "C8", the
            ' two-digit form MyDecrypt reads back.
            strOut = strOut + Hex(Asc(Mid$(strTemp, i, 1)))
        Next i
        MyEncrypt = strOut
    End Function
  
End Module
