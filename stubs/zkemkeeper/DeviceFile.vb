' Stand-in for the ZKTeco time-recorder SDK (COM zkemkeeper.dll): the memory of one time
' recorder, kept in a small text file per device address instead of on the machine.
'
' Folder: the environment variable ZKEMKEEPER_DIR, or else <application data>/zkemkeeper
' (~/.config/zkemkeeper under Mono). File: net_<IP>_<port>.txt or com_<port>_<machine number>.txt.
' A missing file is a new, empty device; no network connection or port is ever opened.
'
' One line per item (lines starting with # are comments, blank fields take the default):
'   Serial=<serial number>            TFT=<1 for a colour-screen (TFT) machine, 0 otherwise>
'   ClockOffsetSeconds=<device clock minus computer clock, in seconds>
'   User=<enroll number>|<name>|<password>|<privilege>|<enabled 1/0>
'   Template=<enroll number>|<finger index 0-9>|<template, base64>
'   Log=<enroll number>|<yyyy-MM-dd HH:mm:ss>|<state: 0 in, 1 out>|<verify mode>|<work code>
' A punch is a Log line added at the end; state, verify mode and work code may be left out.

Friend Class DeviceUser
    Public EnrollNumber As String
    Public Name As String = ""
    Public Password As String = ""
    Public Privilege As Integer
    Public Enabled As Boolean = True
End Class

Friend Class DeviceTemplate
    Public EnrollNumber As String
    Public FingerIndex As Integer
    Public Data As Byte()
End Class

Friend Class DeviceLog
    Public EnrollNumber As String
    Public PressTime As DateTime
    Public InOutState As Integer
    Public VerifyMode As Integer = 1
    Public WorkCode As Integer
End Class

Friend Class DeviceFile

    Private Const DATE_FORMAT As String = "yyyy-MM-dd HH:mm:ss"

    Public Path As String
    Public Serial As String = ""
    Public IsTFT As Boolean
    Public ClockOffsetSeconds As Integer
    Public Users As New List(Of DeviceUser)
    Public Templates As New List(Of DeviceTemplate)
    Public Logs As New List(Of DeviceLog)
    ''' <summary>Lines this class cannot read; written back unchanged so a slip is not lost.</summary>
    Public Unread As New List(Of String)

    ''' <summary>The file of a device address; the folder is made when missing.</summary>
    Public Shared Function PathOf(ByVal strAddress As String) As String
        Dim strFolder As String = Environment.GetEnvironmentVariable("ZKEMKEEPER_DIR")
        If String.IsNullOrEmpty(strFolder) Then
            strFolder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "zkemkeeper")
        End If
        Directory.CreateDirectory(strFolder)
        Dim sbName As New StringBuilder
        For Each c As Char In strAddress
            sbName.Append(If(Char.IsLetterOrDigit(c) OrElse c = "."c OrElse c = "-"c OrElse c = "_"c, c, "_"c))
        Next
        Return System.IO.Path.Combine(strFolder, sbName.ToString() & ".txt")
    End Function

    ''' <summary>Reads the device file; a missing file gives a new device, saved at once.</summary>
    Public Shared Function Load(ByVal strPath As String, ByVal strAddress As String) As DeviceFile
        Dim objFile As New DeviceFile
        objFile.Path = strPath
        If Not File.Exists(strPath) Then
            objFile.Serial = "SI" & Hash(Encoding.UTF8.GetBytes(strAddress)).ToString("X16").Substring(0, 10)
            objFile.Save(strAddress)
            Return objFile
        End If
        For Each strLine As String In File.ReadAllLines(strPath, Encoding.UTF8)
            Dim strText As String = strLine.Trim()
            If strText = "" OrElse strText.StartsWith("#") Then Continue For
            If Not objFile.ReadLine(strText) Then objFile.Unread.Add(strLine)
        Next
        Return objFile
    End Function

    Private Function ReadLine(ByVal strText As String) As Boolean
        Dim intEqual As Integer = strText.IndexOf("="c)
        If intEqual < 1 Then Return False
        Dim strKey As String = strText.Substring(0, intEqual).Trim()
        Dim arrField() As String = strText.Substring(intEqual + 1).Split("|"c)
        For i As Integer = 0 To arrField.Length - 1
            arrField(i) = arrField(i).Trim()
        Next
        Try
            Select Case strKey
                Case "Serial"
                    Serial = arrField(0)
                Case "TFT"
                    IsTFT = (arrField(0) = "1")
                Case "ClockOffsetSeconds"
                    ClockOffsetSeconds = Integer.Parse(arrField(0), CultureInfo.InvariantCulture)
                Case "User"
                    Dim objUser As New DeviceUser
                    objUser.EnrollNumber = arrField(0)
                    If arrField.Length > 1 Then objUser.Name = arrField(1)
                    If arrField.Length > 2 Then objUser.Password = arrField(2)
                    If arrField.Length > 3 AndAlso arrField(3) <> "" Then objUser.Privilege = Integer.Parse(arrField(3), CultureInfo.InvariantCulture)
                    If arrField.Length > 4 AndAlso arrField(4) <> "" Then objUser.Enabled = (arrField(4) = "1")
                    If objUser.EnrollNumber = "" Then Return False
                    Users.Add(objUser)
                Case "Template"
                    Dim objTemplate As New DeviceTemplate
                    objTemplate.EnrollNumber = arrField(0)
                    objTemplate.FingerIndex = Integer.Parse(arrField(1), CultureInfo.InvariantCulture)
                    objTemplate.Data = Convert.FromBase64String(arrField(2))
                    Templates.Add(objTemplate)
                Case "Log"
                    Dim objLog As New DeviceLog
                    objLog.EnrollNumber = arrField(0)
                    objLog.PressTime = DateTime.ParseExact(arrField(1), DATE_FORMAT, CultureInfo.InvariantCulture)
                    If arrField.Length > 2 AndAlso arrField(2) <> "" Then objLog.InOutState = Integer.Parse(arrField(2), CultureInfo.InvariantCulture)
                    If arrField.Length > 3 AndAlso arrField(3) <> "" Then objLog.VerifyMode = Integer.Parse(arrField(3), CultureInfo.InvariantCulture)
                    If arrField.Length > 4 AndAlso arrField(4) <> "" Then objLog.WorkCode = Integer.Parse(arrField(4), CultureInfo.InvariantCulture)
                    If objLog.EnrollNumber = "" Then Return False
                    Logs.Add(objLog)
                Case Else
                    Return False
            End Select
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Writes the whole device to a new file, then puts it in place of the old one.</summary>
    Public Sub Save(ByVal strAddress As String)
        Dim sb As New StringBuilder
        sb.AppendLine("# Time recorder stand-in (zkemkeeper) for " & strAddress)
        sb.AppendLine("# Add a punch as a last line: Log=<enroll number>|<yyyy-MM-dd HH:mm:ss>|<0 in, 1 out>")
        sb.AppendLine("# User=<enroll>|<name>|<password>|<privilege>|<enabled>  Template=<enroll>|<finger>|<base64>")
        sb.AppendLine("Serial=" & Serial)
        sb.AppendLine("TFT=" & If(IsTFT, "1", "0"))
        sb.AppendLine("ClockOffsetSeconds=" & ClockOffsetSeconds.ToString(CultureInfo.InvariantCulture))
        For Each objUser As DeviceUser In Users
            sb.AppendLine(String.Format(CultureInfo.InvariantCulture, "User={0}|{1}|{2}|{3}|{4}", objUser.EnrollNumber, Clean(objUser.Name), Clean(objUser.Password), objUser.Privilege, If(objUser.Enabled, 1, 0)))
        Next
        For Each objTemplate As DeviceTemplate In Templates
            sb.AppendLine(String.Format(CultureInfo.InvariantCulture, "Template={0}|{1}|{2}", objTemplate.EnrollNumber, objTemplate.FingerIndex, Convert.ToBase64String(objTemplate.Data)))
        Next
        For Each strLine As String In Unread
            sb.AppendLine(strLine)
        Next
        For Each objLog As DeviceLog In Logs
            sb.AppendLine(String.Format(CultureInfo.InvariantCulture, "Log={0}|{1}|{2}|{3}|{4}", objLog.EnrollNumber, objLog.PressTime.ToString(DATE_FORMAT, CultureInfo.InvariantCulture), objLog.InOutState, objLog.VerifyMode, objLog.WorkCode))
        Next
        Dim strTemp As String = Path & ".new"
        File.WriteAllText(strTemp, sb.ToString(), New UTF8Encoding(False))
        If File.Exists(Path) Then
            File.Replace(strTemp, Path, Nothing)
        Else
            File.Move(strTemp, Path)
        End If
    End Sub

    ''' <summary>Names and passwords lose the separator and line breaks, which the file cannot hold.</summary>
    Private Shared Function Clean(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("|", " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    Public Function FindUser(ByVal strEnrollNumber As String) As DeviceUser
        For Each objUser As DeviceUser In Users
            If objUser.EnrollNumber = strEnrollNumber Then Return objUser
        Next
        Return Nothing
    End Function

    Public Function FindTemplate(ByVal strEnrollNumber As String, ByVal intFingerIndex As Integer) As DeviceTemplate
        For Each objTemplate As DeviceTemplate In Templates
            If objTemplate.EnrollNumber = strEnrollNumber AndAlso objTemplate.FingerIndex = intFingerIndex Then Return objTemplate
        Next
        Return Nothing
    End Function

    ''' <summary>64-bit FNV-1a hash; seeds the serial number and the templates the device makes.</summary>
    Public Shared Function Hash(ByVal arrData() As Byte) As ULong
        Dim ulngHash As ULong = 14695981039346656037UL
        For Each b As Byte In arrData
            ulngHash = (ulngHash Xor b) * 1099511628211UL
        Next
        Return ulngHash
    End Function

End Class
