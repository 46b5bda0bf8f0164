' MailGuard.vbs: the mail server's event-handler script that applies MailGuard's tables. Install it
' as the mail server's event script and set DB_CONNECTION to the mail database that MailGuard keeps.
' A message sent by a signed-in account is refused, and the refusal logged to mgviolationstable,
' when the sender connects from an IP that is neither its own allowed IP nor a webmail IP, or when
' MGCheck refuses any of its recipients.
Option Explicit

Const DB_CONNECTION = "Driver={MySQL ODBC 8.0 Unicode Driver};Server=localhost;Database=hmailserver;User=mailguard;Password=YOUR_DB_PASSWORD;"
Const adVarChar = 200
Const adParamInput = 1

Sub OnAcceptMessage(oClient, oMessage)
    Dim oConn, sFrom, sRecipients, sRefused, i
    If oClient.Username = "" Then Exit Sub
    sFrom = oMessage.FromAddress
    Set oConn = CreateObject("ADODB.Connection")
    oConn.Open DB_CONNECTION
    If MGCommand(oConn, "SELECT COUNT(*) FROM mgallowedipstable WHERE Accountaddress IN (?, '*') AND AccountAllowedIPs = ?", Array(sFrom, oClient.IPAddress)).Execute.Fields(0).Value = 0 Then
        MGRefuse oConn, sFrom, oClient.IPAddress, "", "Sender may not connect from " & oClient.IPAddress
    Else
        For i = 0 To oMessage.Recipients.Count - 1
            sRecipients = sRecipients & oMessage.Recipients(i).Address & ","
        Next
        sRefused = MGCommand(oConn, "SELECT MGCheck(?, ?)", Array(sFrom, sRecipients)).Execute.Fields(0).Value
        If sRefused <> "" Then MGRefuse oConn, sFrom, oClient.IPAddress, sRefused, "Recipients not allowed: " & sRefused
    End If
    oConn.Close
End Sub

' A command over oConn whose ? marks take aValues in order.
Function MGCommand(oConn, sSQL, aValues)
    Dim i
    Set MGCommand = CreateObject("ADODB.Command")
    Set MGCommand.ActiveConnection = oConn
    MGCommand.CommandText = sSQL
    For i = 0 To UBound(aValues)
        MGCommand.Parameters.Append MGCommand.CreateParameter("p" & i, adVarChar, adParamInput, 4000, aValues(i))
    Next
End Function

Sub MGRefuse(oConn, sFrom, sIP, sTo, sMessage)
    MGCommand(oConn, "INSERT INTO mgviolationstable (FromEmail, FromIP, ToEmail, Message) VALUES (?, ?, ?, ?)", Array(sFrom, sIP, sTo, Left(sMessage, 200))).Execute
    Result.Value = 2
    Result.Message = "MailGuard: " & sMessage
End Sub
