' Parses text received from devices into request-flag updates and device-information records for
' the setup form. ParseData splits each chunk on carriage returns and keeps only lines framed as
' "<ddd>" whose address is 0 to 255. It splits each kept line on ';' and dispatches on the
' character after '>'. Acknowledgement lines move the form's fg_ request flags, mostly from 1 to 2
' or 3, and raise fg_new_command. 'x' lines fill the local Info_AP and Info_NET records slot by
' slot, and a Bx line whose count matches varclientB_x passes those records to save_infonet_ToDB,
' so the records must arrive earlier in the same call.
Imports System.IO
Imports MySql.Data.MySqlClient

Partial Public Class FormDeviceSetup
    Inherits Form

    ''' <summary>
    ''' Handles one chunk of received text that may hold several reply lines. Its results are side
    ''' effects on form fields and, through save_infonet_ToDB, on the database. Those fields are the
    ''' fg_ flags, fg_new_command, fg_activation, TimeoutComandoSeriale, cntTimeOut, varclientB_x
    ''' and fg_monitor. Info_NET, Info_AP and itm are locals that start empty on every call. An
    ''' inventory is therefore saved only if its 'x' lines and the Bx line that checks them arrive
    ''' in the same dato; 'x' lines parsed in an earlier call are gone by the time a later Bx
    ''' arrives.
    ''' </summary>
    Public Sub ParseData(dato As String)

        ' Holds 256 device records, indices 0 to 255. Each 'x' record type writes into the slot
        ' given by its own counter in itm. The n-th ND, the n-th G0, the n-th Gr and so on
        ' therefore all land in slot n. Records are matched to a device by arrival order, not by
        ' address, so the sender must list every record type in the same device order for one slot
        ' to describe one device.
        Dim Info_NET(255) As struct_info_NET
        ' Filled by a P1 reply, either in the '0' path (data from field 3 onward) or in the 'x'
        ' path (data from field 5 onward). It is handed to save_infonet_ToDB together with
        ' Info_NET when a matching Bx line arrives. Members that no P1 line sets keep the
        ' structure's default values. P1 has no counter, so a second P1 in the same chunk
        ' overwrites the first.
        Dim Info_AP As struct_info_AP ' info applicative
        ' One counter per 'x' record type, chosen through inx: 0 and 1 for ND, 2 to 8 for G0 to
        ' G6, 9 NT, 10 IL, 11 ILD, 12 G8, 13 Gu, 14 Gr, 15 G8M, 16 G8m, 17 G8S, 18 HD, 19 HU, 20
        ' HH, 21 Hd, 22 Gmu. itm(0), the ND count, also serves as the device count passed to
        ' save_infonet_ToDB and as the row index in the EMT check.
        Dim itm(22) As Integer
        ' Holds the ';'-separated parts of the line being handled. It is reassigned for every line
        ' that passes the framing checks, and field(0) always begins with the "<ddd>" header.
        Dim field() As String

        ' Zeroes all 23 counters so slot numbering restarts at 0 on every call. A Bx save
        ' therefore only sees records counted since this call began, and the first record of each
        ' type always goes to slot 0.
        For w = 0 To 22
            itm(w) = 0
        Next

        ' Raw input is logged only when _Debug is on and FlagTerminatoAggiornamento equals -1.
        ' Logging happens before the empty check and before splitting, so the whole unsplit chunk
        ' is written, and even an empty dato leaves a timestamp header in the file.
        If _Debug Then
            If FlagTerminatoAggiornamento = -1 Then
                File.AppendAllText(DirectoryIni & "Serial_debug.txt", "/* " & Now & " */" & vbCrLf & dato & vbCrLf)
            End If
        End If

        ' An empty chunk ends the call before any splitting, and no flag changes. Only the exact
        ' empty string is caught here. Input made only of spaces or line breaks falls through, and
        ' every piece of it is then dropped by the length check inside the loop.
        If dato = "" Then
            Exit Sub
        End If
        ' Splitting on CR alone makes one element per CR-terminated reply; a trailing CR leaves a
        ' final empty element that the length check discards. Example: "<001>0;PW;&" & vbCr & vbLf
        ' & "<002>1;x;y;E0" gives "<001>0;PW;&" and then vbLf followed by "<002>1;x;y;E0".
        Dim groups() As String = dato.Split(vbCr)
        For gc = 0 To groups.Length - 1
            ' Removes the line feed that CR LF input leaves at the start of each following
            ' element. In the example above the second element becomes "<002>1;x;y;E0", so its '<'
            ' sits at index 0 as the framing test requires.
            If groups(gc).Contains(vbLf) Then
                groups(gc) = groups(gc).Replace(vbLf, "")
            End If
            If groups(gc).Contains(vbCr) Then
                groups(gc) = groups(gc).Replace(vbCr, "")
            End If
            ' Trimming also strips spaces and tabs around the reply. Padding before '<' would
            ' otherwise shift the fixed header positions checked below and cause the line to be
            ' dropped.
            groups(gc) = groups(gc).Trim

            ' The parameter is overwritten with the current line, and the rest of the loop body
            ' works on dato only. The remaining lines are still read from groups, so this reuse
            ' does not disturb the iteration.
            dato = groups(gc)
            ' A header "<ddd>" needs five characters, so shorter pieces, including the empty ones
            ' produced by the split, are skipped. The Substring calls that follow rely on this
            ' check to stay inside the string.
            If dato.Length < 5 Then
                Continue For
            End If


            ' Index 0 must be '<' and index 4 must be '>'. Any other text, such as noise or
            ' partial lines, is skipped without touching any flag or counter.
            If dato.Substring(0, 1) <> "<" Then
                Continue For
            End If
            ' Because '>' is fixed at index 4, the address is always exactly three characters.
            ' "<12>0;PW;&" is rejected even though it resembles a reply, since index 4 holds '0'.
            If dato.Substring(4, 1) <> ">" Then
                Continue For
            End If

            ' The address text and its number are used here only to validate the header. The
            ' handlers further down read the address again from field(0) as cmdm.
            Dim cmdaddrs As String
            Dim cmdaddr As Int16
            Try
                cmdaddrs = dato.Substring(1, 3)
                ' Convert.ToInt16 parses the three characters with the current culture. "012"
                ' gives 12, while letters such as "0A1" throw, and the Catch below turns that into
                ' a skipped line.
                cmdaddr = Convert.ToInt16(cmdaddrs)
                ' Addresses outside 0 to 255 are dropped. "<256>" parses to 256 and is skipped,
                ' and "<-12>" parses to -12 and is skipped as well.
                If cmdaddr < 0 Or cmdaddr > 255 Then
                    Continue For
                End If

            Catch

                ' A header whose address does not parse is skipped silently and the loop moves to
                ' the next line. No exception from this step leaves the method.
                Continue For
            End Try


            ' Splits the line on ';'. field(0) is the header plus the reply type, for example
            ' "<012>0". In '0' replies field(1) is the parameter code and field(2) the status
            ' mark. In '1' and 'x' replies field(3) is the command or record code. For 'x' replies
            ' field(4) is the status mark and data starts at field(5).
            field = dato.Split(Convert.ToChar(";"))
            ' The EW and Bx checks read field(3) for every reply type, so they run before the type
            ' dispatch and only when the line has at least four fields.
            If field.Length > 3 Then


                ' Contains is used, not equality, so any field(3) with "EW" anywhere in it
                ' triggers the update. field(4) is converted with CInt, which for text such as
                ' "2.5" rounds to the nearest even whole number (2) before the multiplication.
                If field(3).Contains("EW") Then
                    ' Example: field(4) = "30" sets TimeoutComandoSeriale to 300 and adds 300 to
                    ' cntTimeOut. Repeated EW replies therefore keep extending cntTimeOut rather
                    ' than replacing its value.
                    TimeoutComandoSeriale = CInt(field(4)) * 10
                    cntTimeOut = cntTimeOut + TimeoutComandoSeriale
                End If


                ' A Bx line carries a count in field(4). That count is checked against
                ' varclientB_x, the tally of accepted 'x' lines, before the collected records are
                ' saved.
                If field(3).Contains("Bx") Then


                    ' varclientB_x grows by one for each 'x' line with '&' in field(4), and this
                    ' method never resets it. The match succeeds only when the trimmed field(4)
                    ' equals that tally written as text; after 14 such lines field(4) must be
                    ' "14". On a mismatch nothing is saved and fg_CMD_B_x is left as it was.
                    If varclientB_x.ToString = field(4).Trim Then

                        ' Passes the records built from earlier lines of this same call, together
                        ' with itm(0) and TcpAddress; itm(0) is the number of ND lines seen. A
                        ' True result is treated as success.
                        If save_infonet_ToDB(Info_AP, Info_NET, itm(0), TcpAddress) Then
                            ' Only a flag at 1 moves, and it moves to 2 on success.
                            ' save_from_to_dbtable then runs with the selected device's Tag
                            ' whatever value fg_CMD_B_x had, so selectedDevice must be set
                            ' whenever a matching Bx arrives.
                            If fg_CMD_B_x = 1 Then fg_CMD_B_x = 2
                            save_from_to_dbtable(selectedDevice.Tag)

                        Else
                            ' A failed save moves fg_CMD_B_x from 1 to 3. This is the same value
                            ' that a '?' reply to Bx produces in the '0' handler further down, so
                            ' both outcomes look alike to code that reads the flag.
                            If fg_CMD_B_x = 1 Then fg_CMD_B_x = 3
                        End If
                    Else

                    End If
                End If
            End If

            ' Example: for "<012>x;a;b;G0;&;M1", field(0) is "<012>x" and setcmd is {"<012", "x"},
            ' so cmdm becomes "012" and cmdv becomes "x". The line is then dispatched on cmdv,
            ' after the EW and Bx checks above have already run on it.
            Dim cmd As String = field(0)
            Dim setcmd() As String = cmd.Split(Convert.ToChar(">"))
            Dim cmdm As String = setcmd(0).Trim
            ' cmdm keeps any leading zeros as text. The EMT check converts it to a number, while
            ' ND stores it unchanged as AddrID.
            cmdm = cmdm.Replace("<", "")
            ' setcmd(1) exists because index 4 was verified to be '>'. When nothing sits between
            ' '>' and the first ';', cmdv is empty and no case of the dispatch below matches.
            Dim cmdv As String = setcmd(1).Trim
            If field.Length > 3 Then
                ' An "ER" in field(3), exact after trimming, stops handling of this line for every
                ' reply type. No request flag moves; only fg_new_command is raised before the loop
                ' continues with the next line.
                If field(3).Trim = "ER" Then
                    fg_new_command = True
                    Continue For
                End If
            End If

            ' Only "0", "1" and "x" replies update shared state in this dispatch. The other listed
            ' types do not change any form field or record.
            Select Case cmdv
                Case "0"
                    ' In '0' replies field(1) names the parameter the reply refers to and field(2)
                    ' holds its status mark. After the remapping just below, '&' usually moves the
                    ' matching request flag to 2 and '?' moves it to 3.
                    Dim Parametro As String = field(1).Trim
                    Dim Valore As String = field(2).Trim

                    ' '$' is folded into '?', so a '$' reply moves the same flags to 3 as a '?'
                    ' reply does.
                    If Valore = "$" Then
                        Valore = "?"
                    End If
                    ' '#' is also folded into '?', except for PW. A '#' on PW stays '#' and
                    ' reaches the Case Else of the status switch, which raises fg_new_command and
                    ' leaves fg_CMD_PW unchanged.
                    If Valore = "#" Then
                        If Parametro <> "PW" Then
                            Valore = "?"
                        End If

                    End If

                    ' The status mark decides which value a flag moves to. Flags change only when
                    ' they currently equal 1, so a reply that arrives when its flag already holds
                    ' another value has no effect on that flag.
                    Select Case Valore
                        Case "?"
                            If field.Length >= 3 Then

                                Select Case Parametro

                                    ' g2 and P1 answered with '?' move their command flags from 1
                                    ' to 3. The '&' path instead sets 2 for g2 and 6 or 8 for P1,
                                    ' depending on the reported level.
                                    Case "g2"
                                        If fg_CMD_g_2 = 1 Then fg_CMD_g_2 = 3
                                        fg_new_command = True


                                    Case "P1"
                                        If fg_CMD_P1 = 1 Then fg_CMD_P1 = 3
                                        fg_new_command = True


                                    ' A '?' on PC also sets fg_activation to -1, but only in the
                                    ' same step that moves fg_CMD_PC from 1 to 3. If the flag was
                                    ' not 1, fg_activation keeps its earlier value.
                                    Case "PC" ' password (?)
                                        If fg_CMD_PC = 1 Then
                                            fg_CMD_PC = 3
                                            fg_activation = -1
                                        End If
                                        fg_new_command = True

                                    ' PW reaches this case only with '?' or '$', because a '#' on
                                    ' PW is not remapped to '?'.
                                    Case "PW" ' password (?)
                                        If fg_CMD_PW = 1 Then fg_CMD_PW = 3
                                        fg_new_command = True


                                    ' One D3 '?' moves all four user code request flags (AP, ED,
                                    ' AL, RE) that are at 1 to 3 at once. A D3 '&' advances only
                                    ' the ED flag.
                                    Case "D3" 'User code devices
                                        If fg_req_AP_user_code = 1 Then fg_req_AP_user_code = 3
                                        If fg_req_ED_user_code = 1 Then fg_req_ED_user_code = 3
                                        If fg_req_AL_user_code = 1 Then fg_req_AL_user_code = 3
                                        If fg_req_RE_user_code = 1 Then fg_req_RE_user_code = 3
                                        fg_new_command = True


                                    ' D6 treats its four group flags alike in both paths: '?'
                                    ' moves each flag at 1 to 3, and '&' moves each to 2.
                                    Case "D6" 'group name devices
                                        If fg_req_AP_group = 1 Then fg_req_AP_group = 3
                                        If fg_req_ED_group = 1 Then fg_req_ED_group = 3
                                        If fg_req_AL_group = 1 Then fg_req_AL_group = 3
                                        If fg_req_RE_group = 1 Then fg_req_RE_group = 3
                                        fg_new_command = True


                                    ' An MT '?' moves both the ED and AL log interval flags. An MT
                                    ' '&' moves only the ED flag, to 2 or to 4 depending on
                                    ' field(3).
                                    Case "MT" 'Log interval
                                        If fg_req_ED_rf_log_interval = 1 Then fg_req_ED_rf_log_interval = 3
                                        If fg_req_AL_rf_log_interval = 1 Then fg_req_AL_rf_log_interval = 3
                                        fg_new_command = True


                                    ' An LT '?' also moves fg_req_allED_meas_log from 1 to 3. An
                                    ' LT '&' moves only fg_req_ED_meas_interval and leaves that
                                    ' second flag alone.
                                    Case "LT" 'Meas Interval
                                        If fg_req_ED_meas_interval = 1 Then fg_req_ED_meas_interval = 3
                                        If fg_req_allED_meas_log = 1 Then fg_req_allED_meas_log = 3
                                        fg_new_command = True

                                    ' TD and TU each own a single flag, which moves to 3 here or
                                    ' to 2 in the '&' path.
                                    Case "TD" 'Threshold Di
                                        If fg_req_ED_thd = 1 Then fg_req_ED_thd = 3
                                        fg_new_command = True

                                    Case "TU" 'Threshold Up
                                        If fg_req_ED_thu = 1 Then fg_req_ED_thu = 3
                                        fg_new_command = True

                                    ' A Dm '?' moves every per-channel user code flag that is at
                                    ' 1, channels 01 to 12, without checking which channel was
                                    ' asked for. The '&' path repeats the same twelve flags with
                                    ' 2, so the two lists must stay in step.
                                    Case "Dm" 'User code misure
                                        If fg_req_ED_ch01_userCode = 1 Then fg_req_ED_ch01_userCode = 3
                                        If fg_req_ED_ch02_userCode = 1 Then fg_req_ED_ch02_userCode = 3
                                        If fg_req_ED_ch03_userCode = 1 Then fg_req_ED_ch03_userCode = 3
                                        If fg_req_ED_ch04_userCode = 1 Then fg_req_ED_ch04_userCode = 3
                                        If fg_req_ED_ch05_userCode = 1 Then fg_req_ED_ch05_userCode = 3
                                        If fg_req_ED_ch06_userCode = 1 Then fg_req_ED_ch06_userCode = 3
                                        If fg_req_ED_ch07_userCode = 1 Then fg_req_ED_ch07_userCode = 3
                                        If fg_req_ED_ch08_userCode = 1 Then fg_req_ED_ch08_userCode = 3
                                        If fg_req_ED_ch09_userCode = 1 Then fg_req_ED_ch09_userCode = 3
                                        If fg_req_ED_ch10_userCode = 1 Then fg_req_ED_ch10_userCode = 3
                                        If fg_req_ED_ch11_userCode = 1 Then fg_req_ED_ch11_userCode = 3
                                        If fg_req_ED_ch12_userCode = 1 Then fg_req_ED_ch12_userCode = 3
                                        fg_new_command = True

                                    ' TH and Td are matched with case-sensitive string comparison,
                                    ' like every parameter code here. "TD" and "Td" therefore
                                    ' select different flags: fg_req_ED_thd versus
                                    ' fg_req_ED_isteresi.
                                    Case "TH" 'Threshold 
                                        If fg_req_ED_soglia = 1 Then fg_req_ED_soglia = 3
                                        fg_new_command = True

                                    Case "Td" 'Threshold 
                                        If fg_req_ED_isteresi = 1 Then fg_req_ED_isteresi = 3
                                        fg_new_command = True
                                    ' A '?' reply on Bx moves fg_CMD_B_x from 1 to 3, matching the
                                    ' failed-save outcome of the Bx check near the top of the
                                    ' loop.
                                    Case "Bx"
                                        If fg_CMD_B_x = 1 Then fg_CMD_B_x = 3
                                        fg_new_command = True

                                    ' The comparison is on the whole trimmed field(1), so the
                                    ' four-character code "DGsC" must appear exactly, with this
                                    ' letter case.
                                    Case "DGsC"

                                        If fg_CMD_DG_sC = 1 Then fg_CMD_DG_sC = 3
                                        fg_new_command = True

                                    ' An unknown parameter code changes no flag but still raises
                                    ' fg_new_command.
                                    Case Else
                                        fg_new_command = True
                                End Select


                            Else
                                Exit Select
                            End If

                        Case "$"
                            fg_new_command = True

                        Case "&"


                            ' For '&', the same parameter codes select the target value, usually
                            ' 2. P1, PC and MT also read data from field(3) onward.
                            Select Case Parametro
                                Case "g2"
                                    If fg_CMD_g_2 = 1 Then fg_CMD_g_2 = 2
                                    fg_new_command = True

                                Case "PW" ' password (#)
                                    If fg_CMD_PW = 1 Then fg_CMD_PW = 2
                                    fg_new_command = True


                                Case "P1"
                                    ' P1 '&' layout: field(3) model, field(4) type, field(5)
                                    ' serial number, field(6) user code, field(7) firmware
                                    ' version, field(8) six-character firmware date, field(9)
                                    ' environment, field(10) group name, field(11) level. At least
                                    ' twelve fields are therefore needed to reach the level.
                                    Info_AP.InstrModel = field(3).Trim
                                    Info_AP.InstrType = field(4).Trim
                                    Info_AP.InstrSN = field(5).Trim
                                    Info_AP.UserCode = field(6).Trim
                                    ' A version without a dot gets one after its first character,
                                    ' so "123" becomes "1.23". A version that already has a dot is
                                    ' kept as received, without trimming.
                                    If Not field(7).Contains(".") Then
                                        Info_AP.InstrFirmVer = field(7).Insert(1, ".")
                                    Else
                                        Info_AP.InstrFirmVer = field(7)
                                    End If

                                    ' field(8) is read as YYMMDD and rebuilt as "20YY/MM/DD". The
                                    ' field is not trimmed and needs at least six characters, so a
                                    ' leading space would shift every part by one position.
                                    Info_AP.InstrFirmDate = "20" & field(8).Substring(0, 2) & "/" & field(8).Substring(2, 2) & "/" & field(8).Substring(4, 2)
                                    Info_AP.Environment = field(9).Trim
                                    Info_AP.GroupName = field(10).Trim
                                    Info_AP.Level = field(11).Trim

                                    ' The MAC address is taken from field(17) only when the line
                                    ' has more than 19 fields. Shorter P1 replies leave MacAddress
                                    ' at its default.
                                    If field.Length > 19 Then
                                        Info_AP.MacAddress = field(17).Trim
                                    End If


                                    ' Level is compared as text. "0" moves fg_CMD_P1 from 1 to 6
                                    ' and "1" moves it to 8. Any other level, including "00",
                                    ' leaves the flag at 1, while fg_new_command is still raised.
                                    Select Case Info_AP.Level
                                        Case "0"
                                            If fg_CMD_P1 = 1 Then fg_CMD_P1 = 6

                                        Case "1"
                                            If fg_CFR21_part11 Then
                                            Else
                                            End If
                                            If fg_CMD_P1 = 1 Then fg_CMD_P1 = 8
                                        Case Else
                                    End Select

                                    fg_new_command = True



                                Case "PC" ' password (&)

                                    ' fg_activation is read from field(3) only when fg_CMD_PC was
                                    ' 1. Convert.ToInt32 expects a decimal integer there, so "5"
                                    ' gives 5, and text that is not an integer throws out of
                                    ' ParseData.
                                    If fg_CMD_PC = 1 Then
                                        fg_CMD_PC = 2
                                        fg_activation = Convert.ToInt32(field(3).Trim)
                                    End If

                                    fg_new_command = True

                                ' Only the ED user code flag advances on a D3 '&'. The AP, AL and
                                ' RE flags stay at 1 unless a '?' reply moves them.
                                Case "D3" 'User code devices
                                    If fg_req_ED_user_code = 1 Then fg_req_ED_user_code = 2
                                    fg_new_command = True

                                Case "D6" 'group name devices
                                    If fg_req_AP_group = 1 Then fg_req_AP_group = 2
                                    If fg_req_ED_group = 1 Then fg_req_ED_group = 2
                                    If fg_req_AL_group = 1 Then fg_req_AL_group = 2
                                    If fg_req_RE_group = 1 Then fg_req_RE_group = 2
                                    fg_new_command = True

                                Case "MT" 'Log interval
                                    ' field(3) "0" moves the ED log interval flag from 1 to 4, and
                                    ' any other value moves it to 2. The comparison is made after
                                    ' trimming, so " 0" counts as zero but "00" does not.
                                    If field(3).Trim = "0" Then
                                        If fg_req_ED_rf_log_interval = 1 Then fg_req_ED_rf_log_interval = 4
                                    Else
                                        If fg_req_ED_rf_log_interval = 1 Then fg_req_ED_rf_log_interval = 2
                                    End If
                                    fg_new_command = True

                                Case "LT" 'Meas Interval

                                    If fg_req_ED_meas_interval = 1 Then fg_req_ED_meas_interval = 2
                                    fg_new_command = True

                                Case "TD" 'Threshold Di
                                    If fg_req_ED_thd = 1 Then fg_req_ED_thd = 2
                                    fg_new_command = True

                                Case "TU" 'Threshold Up
                                    If fg_req_ED_thu = 1 Then fg_req_ED_thu = 2
                                    fg_new_command = True

                                ' All twelve channel flags at 1 advance together to 2, whatever
                                ' channel the reply concerned.
                                Case "Dm" 'User code misure
                                    If fg_req_ED_ch01_userCode = 1 Then fg_req_ED_ch01_userCode = 2
                                    If fg_req_ED_ch02_userCode = 1 Then fg_req_ED_ch02_userCode = 2
                                    If fg_req_ED_ch03_userCode = 1 Then fg_req_ED_ch03_userCode = 2
                                    If fg_req_ED_ch04_userCode = 1 Then fg_req_ED_ch04_userCode = 2
                                    If fg_req_ED_ch05_userCode = 1 Then fg_req_ED_ch05_userCode = 2
                                    If fg_req_ED_ch06_userCode = 1 Then fg_req_ED_ch06_userCode = 2
                                    If fg_req_ED_ch07_userCode = 1 Then fg_req_ED_ch07_userCode = 2
                                    If fg_req_ED_ch08_userCode = 1 Then fg_req_ED_ch08_userCode = 2
                                    If fg_req_ED_ch09_userCode = 1 Then fg_req_ED_ch09_userCode = 2
                                    If fg_req_ED_ch10_userCode = 1 Then fg_req_ED_ch10_userCode = 2
                                    If fg_req_ED_ch11_userCode = 1 Then fg_req_ED_ch11_userCode = 2
                                    If fg_req_ED_ch12_userCode = 1 Then fg_req_ED_ch12_userCode = 2
                                    fg_new_command = True

                                Case "TH" 'Threshold 
                                    If fg_req_ED_soglia = 1 Then fg_req_ED_soglia = 2
                                    fg_new_command = True

                                Case "Td" 'Threshold 
                                    If fg_req_ED_isteresi = 1 Then fg_req_ED_isteresi = 2
                                    fg_new_command = True

                                Case "DGsC"

                                    If fg_CMD_DG_sC = 1 Then fg_CMD_DG_sC = 2
                                    fg_new_command = True


                                Case Else
                                    fg_new_command = True
                            End Select


                            If Not field(1).Contains("B") Then
                                fg_new_command = True

                            End If
                            fg_new_command = True
                            ' When fg_dump_fromAP is -1, each '&' reply of type '0' also turns
                            ' fg_monitor on, whatever parameter it answered, because this step
                            ' follows the parameter switch.
                            If fg_dump_fromAP = -1 Then fg_monitor = True


                        ' Any other status mark, including '#' on PW, lands here and only raises
                        ' fg_new_command.
                        Case Else
                            fg_new_command = True
                    End Select
                ' Type '1' replies carry a command code in field(3). field(3) is read without a
                ' length check of its own, so these lines need at least four fields.
                Case "1"
                    Dim tipocommand As String = field(3).Trim
                    If field(3) = "ER" Then
                        fg_new_command = True
                        Continue For
                    End If

                    Select Case tipocommand

                        ' E0, E1 and E3 to E8 are accepted with no state change and, unlike most
                        ' codes, without raising fg_new_command. E2 has no case of its own and
                        ' reaches Case Else, which also does nothing.
                        Case "E0"
                            Exit Select

                        Case "E1"
                            Exit Select

                        Case "E3"
                            Exit Select

                        Case "E4"
                            Exit Select

                        Case "E5"
                            Exit Select

                        Case "E6"
                            Exit Select

                        Case "E7"
                            Exit Select

                        Case "E8"
                            Exit Select

                        Case "EMT"
                            ' EMT completes a log interval change only after an MT '&' has set
                            ' fg_req_ED_rf_log_interval to 2. It also requires the replying
                            ' address to equal the addrid column of row itm(0) in the first table
                            ' of ds_infonet_server. Example: cmdm "012" against addrid "12"
                            ' compares 12 with 12, and the flag becomes 5.
                            If fg_req_ED_rf_log_interval = 2 Then

                                ' itm(0) counts ND lines earlier in this call and is 0 when none
                                ' came before, so row 0 is checked then. The table must therefore
                                ' hold at least itm(0)+1 rows when an EMT arrives.
                                If CInt(cmdm) = CInt(ds_infonet_server.Tables(0).Rows(itm(0))("addrid").ToString) Then
                                    fg_req_ED_rf_log_interval = 5

                                End If
                            End If
                            fg_new_command = True

                        ' The timeout itself was already updated by the EW check near the top of
                        ' the loop. This case only raises fg_new_command.
                        Case "EW" ' set timeout
                            fg_new_command = True

                        Case Else
                            Exit Select
                    End Select
                Case "6"

                Case "M"

                Case "m"

                Case "A"

                Case "a"

                Case "e"

                Case "n"

                Case "3"

                Case "4"


                    If field(4).Trim = "&" Then
                        Dim addr As Int16
                        addr = Convert.ToInt16(cmdm)
                        Dim cmd_type As String
                        cmd_type = field(3).Trim

                    End If

                ' 'x' lines carry one record each: field(3) names the record type, field(4) must
                ' be '&', and data starts at field(5). An accepted record fills the slot given by
                ' its type's counter in itm and then increments that counter.
                Case "x"


                    ' inx picks which itm counter the current record type uses. Each case sets it
                    ' before reading the counter, so a case that forgot to set it would write into
                    ' another type's slot sequence.
                    Dim inx As Integer = 0

                    ' Lines whose field(4) is not '&' are ignored entirely. They do not count
                    ' toward varclientB_x, so they cannot help a later Bx check succeed.
                    If field(4).Trim = "&" Then
                        Select Case field(3).Trim
                            ' Same layout as the '0' P1 reply shifted by two fields: model at
                            ' field(5) through level at field(13), with the firmware version at
                            ' field(9) and the six-character date at field(10). This path does not
                            ' touch fg_CMD_P1.
                            Case "P1"
                                Info_AP.InstrModel = field(5).Trim
                                Info_AP.InstrType = field(6).Trim
                                Info_AP.InstrSN = field(7).Trim
                                Info_AP.UserCode = field(8).Trim
                                If Not field(9).Contains(".") Then
                                    Info_AP.InstrFirmVer = field(9).Insert(1, ".")
                                Else
                                    Info_AP.InstrFirmVer = field(9)
                                End If

                                Info_AP.InstrFirmDate = "20" & field(10).Substring(0, 2) & "/" & field(10).Substring(2, 2) & "/" & field(10).Substring(4, 2)
                                Info_AP.Environment = field(11).Trim
                                Info_AP.GroupName = field(12).Trim
                                Info_AP.Level = field(13).Trim
                                ' Here the MAC address comes from field(19). The guard of more
                                ' than 19 fields is the same as in the '0' path, where the address
                                ' comes from field(17).
                                If field.Length > 19 Then
                                    Info_AP.MacAddress = field(19).Trim
                                End If


                            ' ND advances two counters. Through itm(0) it stores the header
                            ' address into AddrID, and through itm(1) the MAC address from
                            ' field(5) into MacAddress. Both counters change only here and both
                            ' start at 0, so they stay equal and both values reach the same slot.
                            Case "ND"
                                inx = 0
                                ' AddrID receives the header address as text with leading zeros
                                ' kept, for example "012".
                                Info_NET(itm(inx)).AddrID = cmdm
                                itm(inx) += 1
                                inx = 1
                                Info_NET(itm(inx)).MacAddress = field(5).Trim

                                itm(inx) += 1
                            ' G0 to G6 follow one pattern: a single value from field(5) goes into
                            ' the slot given by their own counter (itm(2) to itm(8)), and then the
                            ' counter advances. G0 stores the model text trimmed.
                            Case "G0"
                                inx = 2
                                Info_NET(itm(inx)).InstrModel = field(5).Trim
                                itm(inx) += 1

                            Case "G1"

                                inx = 3
                                Info_NET(itm(inx)).InstrType = field(5).Trim
                                ' G1 stores the type and clears fg_presenza_isteresi first. Only
                                ' an optional field(6) equal to "1" sets it, so a G1 line with
                                ' just six fields leaves it False.
                                Info_NET(itm(inx)).fg_presenza_isteresi = False
                                If field.Length > 6 Then

                                    If field(6).Trim = "1" Then
                                        Info_NET(itm(inx)).fg_presenza_isteresi = True ' definisce anche l'assemblaggio della strutture file nel seriale
                                    End If

                                End If

                                itm(inx) += 1

                            ' G2 stores the serial number and G3 the user code, each under its own
                            ' counter.
                            Case "G2"
                                inx = 4
                                Info_NET(itm(inx)).InstrSN = field(5).Trim
                                itm(inx) += 1
                            Case "G3"
                                inx = 5 '5
                                Info_NET(itm(inx)).UserCode = field(5).Trim

                                itm(inx) += 1

                            Case "G4"

                                inx = 6 '6
                                ' G4 formats the firmware version the same way as P1: "205"
                                ' becomes "2.05", and a value that already has a dot is kept
                                ' untrimmed.
                                If Not field(5).Contains(".") Then
                                    Info_NET(itm(inx)).InstrFirmVer = field(5).Insert(1, ".")
                                Else
                                    Info_NET(itm(inx)).InstrFirmVer = field(5)
                                End If
                                itm(inx) += 1
                            Case "G5"

                                inx = 7 '7
                                ' G5 turns a YYMMDD field(5) into "20YY/MM/DD". Fewer than six
                                ' characters make Substring throw, and nothing here catches that.
                                Info_NET(itm(inx)).InstrFirmDate = "20" & field(5).Substring(0, 2) & "/" & field(5).Substring(2, 2) & "/" & field(5).Substring(4, 2)
                                itm(inx) += 1
                            Case "G6"

                                inx = 8 '8
                                ' G6 stores the group name trimmed under counter itm(8).
                                Info_NET(itm(inx)).GroupName = field(5).Trim
                                itm(inx) += 1
                            Case "NT" 'RF log time
                                inx = 9
                                ' RF_Log_Time keeps the raw trimmed text, with no number
                                ' conversion at this point.
                                Info_NET(itm(inx)).RF_Log_Time = field(5).Trim
                                itm(inx) += 1
                            Case "IL"
                                inx = 10

                                ' IL fills three members of one slot from field(5), field(6) and
                                ' field(7), so IL lines need at least eight fields.
                                Info_NET(itm(inx)).Meas_Time = field(5).Trim
                                Info_NET(itm(inx)).LogMode = field(6).Trim
                                Info_NET(itm(inx)).LogStatus = field(7).Trim
                                itm(inx) += 1

                            Case "ILD"
                                inx = 11
                                ' ILD stores a single value, NLogPage, from field(5) under counter
                                ' itm(11).
                                Info_NET(itm(inx)).NLogPage = field(5).Trim
                                itm(inx) += 1

                            Case "G8"


                                inx = 12
                                ' G8 works on the array returned by CompletaCampi(field, 6)
                                ' instead of on field. Entries 5 to 17 of that array are read, so
                                ' it must hold at least 18 entries. Entry 5 is the record
                                ' structure; entries 6 to 17 hold one value per channel, 0 to 11.
                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).RecStruct = arrayvalori(5).Trim
                                ' CH marks which of the twelve channels reported a non-empty
                                ' entry; every element starts False.
                                Dim CH(11) As Boolean
                                For w = 0 To 11
                                    CH(w) = False

                                Next
                                Dim inx_ch As Integer = 0
                                ' Channel n is present when entry 6+n is non-empty. The entry is
                                ' tested untrimmed, so a single space still counts as present.
                                ' Example: entries 6 to 8 = "3", "", "7" give CH(0) True, CH(1)
                                ' False and CH(2) True.
                                For w = 6 To arrayvalori.Length - 1

                                    If arrayvalori(w) <> "" Then
                                        CH(inx_ch) = True
                                    End If
                                    inx_ch = inx_ch + 1
                                Next
                                Info_NET(itm(inx)).ch0.fgChPresent = CH(0)
                                Info_NET(itm(inx)).ch1.fgChPresent = CH(1)
                                Info_NET(itm(inx)).ch2.fgChPresent = CH(2)
                                Info_NET(itm(inx)).ch3.fgChPresent = CH(3)
                                Info_NET(itm(inx)).ch4.fgChPresent = CH(4)
                                Info_NET(itm(inx)).ch5.fgChPresent = CH(5)
                                Info_NET(itm(inx)).ch6.fgChPresent = CH(6)
                                Info_NET(itm(inx)).ch7.fgChPresent = CH(7)
                                Info_NET(itm(inx)).ch8.fgChPresent = CH(8)
                                Info_NET(itm(inx)).ch9.fgChPresent = CH(9)
                                Info_NET(itm(inx)).ch10.fgChPresent = CH(10)
                                Info_NET(itm(inx)).ch11.fgChPresent = CH(11)
                                ' The measure type of every channel is copied whether or not the
                                ' channel is present. An absent channel gets an empty string here,
                                ' which the next block turns into "255".
                                Info_NET(itm(inx)).ch0.fgTipoMeas = arrayvalori(6).Trim
                                Info_NET(itm(inx)).ch1.fgTipoMeas = arrayvalori(7).Trim
                                Info_NET(itm(inx)).ch2.fgTipoMeas = arrayvalori(8).Trim
                                Info_NET(itm(inx)).ch3.fgTipoMeas = arrayvalori(9).Trim
                                Info_NET(itm(inx)).ch4.fgTipoMeas = arrayvalori(10).Trim
                                Info_NET(itm(inx)).ch5.fgTipoMeas = arrayvalori(11).Trim
                                Info_NET(itm(inx)).ch6.fgTipoMeas = arrayvalori(12).Trim
                                Info_NET(itm(inx)).ch7.fgTipoMeas = arrayvalori(13).Trim
                                Info_NET(itm(inx)).ch8.fgTipoMeas = arrayvalori(14).Trim
                                Info_NET(itm(inx)).ch9.fgTipoMeas = arrayvalori(15).Trim
                                Info_NET(itm(inx)).ch10.fgTipoMeas = arrayvalori(16).Trim
                                Info_NET(itm(inx)).ch11.fgTipoMeas = arrayvalori(17).Trim


                                ' Empty types become the text "255", the value the view flags
                                ' below test for. A channel reported as "255" and one left empty
                                ' therefore end up the same.
                                If Info_NET(itm(inx)).ch0.fgTipoMeas = "" Then Info_NET(itm(inx)).ch0.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch1.fgTipoMeas = "" Then Info_NET(itm(inx)).ch1.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch2.fgTipoMeas = "" Then Info_NET(itm(inx)).ch2.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch3.fgTipoMeas = "" Then Info_NET(itm(inx)).ch3.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch4.fgTipoMeas = "" Then Info_NET(itm(inx)).ch4.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch5.fgTipoMeas = "" Then Info_NET(itm(inx)).ch5.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch6.fgTipoMeas = "" Then Info_NET(itm(inx)).ch6.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch7.fgTipoMeas = "" Then Info_NET(itm(inx)).ch7.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch8.fgTipoMeas = "" Then Info_NET(itm(inx)).ch8.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch9.fgTipoMeas = "" Then Info_NET(itm(inx)).ch9.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch10.fgTipoMeas = "" Then Info_NET(itm(inx)).ch10.fgTipoMeas = "255"
                                If Info_NET(itm(inx)).ch11.fgTipoMeas = "" Then Info_NET(itm(inx)).ch11.fgTipoMeas = "255"


                                ' fgViewSN is set to 1 on every G8 record.
                                Info_NET(itm(inx)).fgViewSN = 1

                                ' fgViewTipoMeas is 0 for channels whose type is "255" and 1
                                ' otherwise. Types "3" and "255" for ch0 and ch1 give 1 and 0.
                                If Info_NET(itm(inx)).ch0.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch0.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch0.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch1.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch1.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch1.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch2.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch2.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch2.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch3.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch3.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch3.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch4.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch4.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch4.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch5.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch5.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch5.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch6.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch6.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch6.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch7.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch7.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch7.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch8.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch8.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch8.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch9.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch9.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch9.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch10.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch10.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch10.fgViewTipoMeas = 1
                                End If
                                If Info_NET(itm(inx)).ch11.fgTipoMeas = "255" Then
                                    Info_NET(itm(inx)).ch11.fgViewTipoMeas = 0
                                Else
                                    Info_NET(itm(inx)).ch11.fgViewTipoMeas = 1
                                End If

                                ' The G8 counter advances once per G8 line, after all twelve
                                ' channels are written, so the next G8 line fills the next slot.
                                itm(inx) += 1

                            ' Gu reads each channel's unit from the same padded layout as G8,
                            ' entries 6 to 17. It does not touch channel presence.
                            Case "Gu"
                                ' tipo di misura
                                inx = 13

                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).ch0.fgUnitMeas = arrayvalori(6).Trim
                                Info_NET(itm(inx)).ch1.fgUnitMeas = arrayvalori(7).Trim
                                Info_NET(itm(inx)).ch2.fgUnitMeas = arrayvalori(8).Trim
                                Info_NET(itm(inx)).ch3.fgUnitMeas = arrayvalori(9).Trim
                                Info_NET(itm(inx)).ch4.fgUnitMeas = arrayvalori(10).Trim
                                Info_NET(itm(inx)).ch5.fgUnitMeas = arrayvalori(11).Trim
                                Info_NET(itm(inx)).ch6.fgUnitMeas = arrayvalori(12).Trim
                                Info_NET(itm(inx)).ch7.fgUnitMeas = arrayvalori(13).Trim
                                Info_NET(itm(inx)).ch8.fgUnitMeas = arrayvalori(14).Trim
                                Info_NET(itm(inx)).ch9.fgUnitMeas = arrayvalori(15).Trim
                                Info_NET(itm(inx)).ch10.fgUnitMeas = arrayvalori(16).Trim
                                Info_NET(itm(inx)).ch11.fgUnitMeas = arrayvalori(17).Trim


                                ' Missing units default to the text "255", the same marker G8 uses
                                ' for missing types.
                                If Info_NET(itm(inx)).ch0.fgUnitMeas = "" Then Info_NET(itm(inx)).ch0.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch1.fgUnitMeas = "" Then Info_NET(itm(inx)).ch1.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch2.fgUnitMeas = "" Then Info_NET(itm(inx)).ch2.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch3.fgUnitMeas = "" Then Info_NET(itm(inx)).ch3.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch4.fgUnitMeas = "" Then Info_NET(itm(inx)).ch4.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch5.fgUnitMeas = "" Then Info_NET(itm(inx)).ch5.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch6.fgUnitMeas = "" Then Info_NET(itm(inx)).ch6.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch7.fgUnitMeas = "" Then Info_NET(itm(inx)).ch7.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch8.fgUnitMeas = "" Then Info_NET(itm(inx)).ch8.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch9.fgUnitMeas = "" Then Info_NET(itm(inx)).ch9.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch10.fgUnitMeas = "" Then Info_NET(itm(inx)).ch10.fgUnitMeas = "255"
                                If Info_NET(itm(inx)).ch11.fgUnitMeas = "" Then Info_NET(itm(inx)).ch11.fgUnitMeas = "255"


                                itm(inx) += 1

                            ' Gr stores each channel's resolution as text. G8M, G8m and G8S later
                            ' read it back with CInt as the power-of-ten divisor.
                            Case "Gr"
                                inx = 14

                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).ch0.fgResolution = arrayvalori(6).Trim
                                Info_NET(itm(inx)).ch1.fgResolution = arrayvalori(7).Trim
                                Info_NET(itm(inx)).ch2.fgResolution = arrayvalori(8).Trim
                                Info_NET(itm(inx)).ch3.fgResolution = arrayvalori(9).Trim
                                Info_NET(itm(inx)).ch4.fgResolution = arrayvalori(10).Trim
                                Info_NET(itm(inx)).ch5.fgResolution = arrayvalori(11).Trim
                                Info_NET(itm(inx)).ch6.fgResolution = arrayvalori(12).Trim
                                Info_NET(itm(inx)).ch7.fgResolution = arrayvalori(13).Trim
                                Info_NET(itm(inx)).ch8.fgResolution = arrayvalori(14).Trim
                                Info_NET(itm(inx)).ch9.fgResolution = arrayvalori(15).Trim
                                Info_NET(itm(inx)).ch10.fgResolution = arrayvalori(16).Trim
                                Info_NET(itm(inx)).ch11.fgResolution = arrayvalori(17).Trim

                                ' An empty resolution becomes "0", so the later division is by
                                ' 10^0 = 1 and raw values pass through unscaled.
                                If Info_NET(itm(inx)).ch0.fgResolution = "" Then Info_NET(itm(inx)).ch0.fgResolution = "0"
                                If Info_NET(itm(inx)).ch1.fgResolution = "" Then Info_NET(itm(inx)).ch1.fgResolution = "0"
                                If Info_NET(itm(inx)).ch2.fgResolution = "" Then Info_NET(itm(inx)).ch2.fgResolution = "0"
                                If Info_NET(itm(inx)).ch3.fgResolution = "" Then Info_NET(itm(inx)).ch3.fgResolution = "0"
                                If Info_NET(itm(inx)).ch4.fgResolution = "" Then Info_NET(itm(inx)).ch4.fgResolution = "0"
                                If Info_NET(itm(inx)).ch5.fgResolution = "" Then Info_NET(itm(inx)).ch5.fgResolution = "0"
                                If Info_NET(itm(inx)).ch6.fgResolution = "" Then Info_NET(itm(inx)).ch6.fgResolution = "0"
                                If Info_NET(itm(inx)).ch7.fgResolution = "" Then Info_NET(itm(inx)).ch7.fgResolution = "0"
                                If Info_NET(itm(inx)).ch8.fgResolution = "" Then Info_NET(itm(inx)).ch8.fgResolution = "0"
                                If Info_NET(itm(inx)).ch9.fgResolution = "" Then Info_NET(itm(inx)).ch9.fgResolution = "0"
                                If Info_NET(itm(inx)).ch10.fgResolution = "" Then Info_NET(itm(inx)).ch10.fgResolution = "0"
                                If Info_NET(itm(inx)).ch11.fgResolution = "" Then Info_NET(itm(inx)).ch11.fgResolution = "0"

                                itm(inx) += 1
                            ' G8M sets presence and RecStruct exactly as G8 does, overwriting what
                            ' G8 wrote when both land in the same slot. It then stores a scaled
                            ' value for each present channel.
                            Case "G8M"
                                inx = 15

                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).RecStruct = arrayvalori(5).Trim


                                Dim CH(11) As Boolean
                                For w = 0 To 11

                                    CH(w) = False

                                Next

                                Dim inx_ch As Integer = 0
                                For w = 6 To arrayvalori.Length - 1

                                    If arrayvalori(w) <> "" Then
                                        CH(inx_ch) = True
                                    End If
                                    inx_ch = inx_ch + 1
                                Next
                                Info_NET(itm(inx)).ch0.fgChPresent = CH(0)
                                Info_NET(itm(inx)).ch1.fgChPresent = CH(1)
                                Info_NET(itm(inx)).ch2.fgChPresent = CH(2)
                                Info_NET(itm(inx)).ch3.fgChPresent = CH(3)
                                Info_NET(itm(inx)).ch4.fgChPresent = CH(4)
                                Info_NET(itm(inx)).ch5.fgChPresent = CH(5)
                                Info_NET(itm(inx)).ch6.fgChPresent = CH(6)
                                Info_NET(itm(inx)).ch7.fgChPresent = CH(7)
                                Info_NET(itm(inx)).ch8.fgChPresent = CH(8)
                                Info_NET(itm(inx)).ch9.fgChPresent = CH(9)
                                Info_NET(itm(inx)).ch10.fgChPresent = CH(10)
                                Info_NET(itm(inx)).ch11.fgChPresent = CH(11)


                                ' MaxTh = value / 10^resolution, with the resolution read from the
                                ' slot's fgResolution. Example: entry "2345" with resolution "2"
                                ' gives 23.45. This relies on the Gr line for the same slot coming
                                ' earlier in this call. Absent channels keep whatever MaxTh the
                                ' slot already had.
                                If CH(0) Then Info_NET(itm(inx)).ch0.MaxTh = CDbl(arrayvalori(6).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch0.fgResolution)))
                                If CH(1) Then Info_NET(itm(inx)).ch1.MaxTh = CDbl(arrayvalori(7).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch1.fgResolution)))
                                If CH(2) Then Info_NET(itm(inx)).ch2.MaxTh = CDbl(arrayvalori(8).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch2.fgResolution)))
                                If CH(3) Then Info_NET(itm(inx)).ch3.MaxTh = CDbl(arrayvalori(9).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch3.fgResolution)))
                                If CH(4) Then Info_NET(itm(inx)).ch4.MaxTh = CDbl(arrayvalori(10).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch4.fgResolution)))
                                If CH(5) Then Info_NET(itm(inx)).ch5.MaxTh = CDbl(arrayvalori(11).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch5.fgResolution)))
                                If CH(6) Then Info_NET(itm(inx)).ch6.MaxTh = CDbl(arrayvalori(12).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch6.fgResolution)))
                                If CH(7) Then Info_NET(itm(inx)).ch7.MaxTh = CDbl(arrayvalori(13).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch7.fgResolution)))
                                If CH(8) Then Info_NET(itm(inx)).ch8.MaxTh = CDbl(arrayvalori(14).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch8.fgResolution)))
                                If CH(9) Then Info_NET(itm(inx)).ch9.MaxTh = CDbl(arrayvalori(15).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch9.fgResolution)))
                                If CH(10) Then Info_NET(itm(inx)).ch10.MaxTh = CDbl(arrayvalori(16).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch10.fgResolution)))
                                If CH(11) Then Info_NET(itm(inx)).ch11.MaxTh = CDbl(arrayvalori(17).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch11.fgResolution)))


                                itm(inx) += 1
                            ' G8m repeats the G8M steps under its own counter, itm(16), and fills
                            ' MinTh instead of MaxTh.
                            Case "G8m"
                                inx = 16

                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).RecStruct = arrayvalori(5).Trim


                                Dim CH(11) As Boolean
                                For w = 0 To 11

                                    CH(w) = False

                                Next

                                Dim inx_ch As Integer = 0
                                For w = 6 To arrayvalori.Length - 1

                                    If arrayvalori(w) <> "" Then
                                        CH(inx_ch) = True
                                    End If
                                    inx_ch = inx_ch + 1
                                Next
                                Info_NET(itm(inx)).ch0.fgChPresent = CH(0)
                                Info_NET(itm(inx)).ch1.fgChPresent = CH(1)
                                Info_NET(itm(inx)).ch2.fgChPresent = CH(2)
                                Info_NET(itm(inx)).ch3.fgChPresent = CH(3)
                                Info_NET(itm(inx)).ch4.fgChPresent = CH(4)
                                Info_NET(itm(inx)).ch5.fgChPresent = CH(5)
                                Info_NET(itm(inx)).ch6.fgChPresent = CH(6)
                                Info_NET(itm(inx)).ch7.fgChPresent = CH(7)
                                Info_NET(itm(inx)).ch8.fgChPresent = CH(8)
                                Info_NET(itm(inx)).ch9.fgChPresent = CH(9)
                                Info_NET(itm(inx)).ch10.fgChPresent = CH(10)
                                Info_NET(itm(inx)).ch11.fgChPresent = CH(11)


                                ' CDbl and CInt parse with the current culture, so a decimal
                                ' separator inside an entry is read according to the system
                                ' locale. Example: entry "-150" with resolution "1" gives -15.
                                If CH(0) Then Info_NET(itm(inx)).ch0.MinTh = CDbl(arrayvalori(6).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch0.fgResolution)))
                                If CH(1) Then Info_NET(itm(inx)).ch1.MinTh = CDbl(arrayvalori(7).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch1.fgResolution)))
                                If CH(2) Then Info_NET(itm(inx)).ch2.MinTh = CDbl(arrayvalori(8).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch2.fgResolution)))
                                If CH(3) Then Info_NET(itm(inx)).ch3.MinTh = CDbl(arrayvalori(9).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch3.fgResolution)))
                                If CH(4) Then Info_NET(itm(inx)).ch4.MinTh = CDbl(arrayvalori(10).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch4.fgResolution)))
                                If CH(5) Then Info_NET(itm(inx)).ch5.MinTh = CDbl(arrayvalori(11).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch5.fgResolution)))
                                If CH(6) Then Info_NET(itm(inx)).ch6.MinTh = CDbl(arrayvalori(12).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch6.fgResolution)))
                                If CH(7) Then Info_NET(itm(inx)).ch7.MinTh = CDbl(arrayvalori(13).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch7.fgResolution)))
                                If CH(8) Then Info_NET(itm(inx)).ch8.MinTh = CDbl(arrayvalori(14).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch8.fgResolution)))
                                If CH(9) Then Info_NET(itm(inx)).ch9.MinTh = CDbl(arrayvalori(15).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch9.fgResolution)))
                                If CH(10) Then Info_NET(itm(inx)).ch10.MinTh = CDbl(arrayvalori(16).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch10.fgResolution)))
                                If CH(11) Then Info_NET(itm(inx)).ch11.MinTh = CDbl(arrayvalori(17).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch11.fgResolution)))


                                itm(inx) += 1
                            ' G8S fills Increment in the same way under counter itm(17).
                            Case "G8S"
                                inx = 17

                                Dim arrayvalori() As String = CompletaCampi(field, 6)
                                Info_NET(itm(inx)).RecStruct = arrayvalori(5).Trim


                                Dim CH(11) As Boolean
                                For w = 0 To 11

                                    CH(w) = False

                                Next

                                Dim inx_ch As Integer = 0
                                For w = 6 To arrayvalori.Length - 1

                                    If arrayvalori(w) <> "" Then
                                        CH(inx_ch) = True
                                    End If
                                    inx_ch = inx_ch + 1
                                Next
                                Info_NET(itm(inx)).ch0.fgChPresent = CH(0)
                                Info_NET(itm(inx)).ch1.fgChPresent = CH(1)
                                Info_NET(itm(inx)).ch2.fgChPresent = CH(2)
                                Info_NET(itm(inx)).ch3.fgChPresent = CH(3)
                                Info_NET(itm(inx)).ch4.fgChPresent = CH(4)
                                Info_NET(itm(inx)).ch5.fgChPresent = CH(5)
                                Info_NET(itm(inx)).ch6.fgChPresent = CH(6)
                                Info_NET(itm(inx)).ch7.fgChPresent = CH(7)
                                Info_NET(itm(inx)).ch8.fgChPresent = CH(8)
                                Info_NET(itm(inx)).ch9.fgChPresent = CH(9)
                                Info_NET(itm(inx)).ch10.fgChPresent = CH(10)
                                Info_NET(itm(inx)).ch11.fgChPresent = CH(11)


                                ' Example: entry "5" with resolution "1" gives an increment of
                                ' 0.5. With resolution "0", or an empty Gr entry defaulted to "0",
                                ' it stays 5.
                                If CH(0) Then Info_NET(itm(inx)).ch0.Increment = CDbl(arrayvalori(6).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch0.fgResolution)))
                                If CH(1) Then Info_NET(itm(inx)).ch1.Increment = CDbl(arrayvalori(7).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch1.fgResolution)))
                                If CH(2) Then Info_NET(itm(inx)).ch2.Increment = CDbl(arrayvalori(8).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch2.fgResolution)))
                                If CH(3) Then Info_NET(itm(inx)).ch3.Increment = CDbl(arrayvalori(9).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch3.fgResolution)))
                                If CH(4) Then Info_NET(itm(inx)).ch4.Increment = CDbl(arrayvalori(10).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch4.fgResolution)))
                                If CH(5) Then Info_NET(itm(inx)).ch5.Increment = CDbl(arrayvalori(11).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch5.fgResolution)))
                                If CH(6) Then Info_NET(itm(inx)).ch6.Increment = CDbl(arrayvalori(12).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch6.fgResolution)))
                                If CH(7) Then Info_NET(itm(inx)).ch7.Increment = CDbl(arrayvalori(13).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch7.fgResolution)))
                                If CH(8) Then Info_NET(itm(inx)).ch8.Increment = CDbl(arrayvalori(14).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch8.fgResolution)))
                                If CH(9) Then Info_NET(itm(inx)).ch9.Increment = CDbl(arrayvalori(15).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch9.fgResolution)))
                                If CH(10) Then Info_NET(itm(inx)).ch10.Increment = CDbl(arrayvalori(16).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch10.fgResolution)))
                                If CH(11) Then Info_NET(itm(inx)).ch11.Increment = CDbl(arrayvalori(17).Trim) / (Math.Pow(10, CInt(Info_NET(itm(inx)).ch11.fgResolution)))


                                itm(inx) += 1
                            ' HD carries channel/value pairs starting at field(5): the channel at
                            ' odd indexes and its value at the next even index. The pair count is
                            ' (field.Length - 5) / 2, and there is one Case per count from 1 (7
                            ' fields) to 12 (29 fields). Any other length stores nothing but still
                            ' advances the counter.
                            Case "HD"
                                inx = 18
                                ' All twelve fgTh flags of the slot are cleared before the pairs
                                ' are applied, so channels missing from this HD line end with fgTh
                                ' False.
                                Info_NET(itm(inx)).ch0.fgTh = False
                                Info_NET(itm(inx)).ch1.fgTh = False
                                Info_NET(itm(inx)).ch2.fgTh = False
                                Info_NET(itm(inx)).ch3.fgTh = False
                                Info_NET(itm(inx)).ch4.fgTh = False
                                Info_NET(itm(inx)).ch5.fgTh = False
                                Info_NET(itm(inx)).ch6.fgTh = False
                                Info_NET(itm(inx)).ch7.fgTh = False
                                Info_NET(itm(inx)).ch8.fgTh = False
                                Info_NET(itm(inx)).ch9.fgTh = False
                                Info_NET(itm(inx)).ch10.fgTh = False
                                Info_NET(itm(inx)).ch11.fgTh = False

                                ' False here is what separates HD from HU in the calls to
                                ' inserisci_SogliaAllarme_NET; HU passes True.
                                Dim fg_th As Boolean = False
                                ' item1 fixes the slot before the calls, so every pair of this
                                ' line goes to one slot. The counter moves only after the Select.
                                Dim item1 As Integer = itm(inx)
                                Select Case field.Length

                                    ' Seven fields hold one pair. Example: fields 5 and 6 = "2"
                                    ' and "150" call inserisci_SogliaAllarme_NET with channel 2
                                    ' and value "150".
                                    Case 7

                                        Dim HH_ch1 As Int16
                                        Dim HH_value_ch1 As String
                                        ' Convert.ToInt16 accepts only whole numbers in Int16
                                        ' range for the channel, so "2" gives 2 and "2.0" throws.
                                        ' The value is passed on as trimmed text.
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)

                                    ' Nine fields give two pairs, (5, 6) and (7, 8), applied in
                                    ' that order. If a channel appears twice, the later pair is
                                    ' the one passed last.
                                    Case 9
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)

                                    ' Eleven fields give three pairs, the last at field(9) and
                                    ' field(10).
                                    Case 11
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)

                                    ' Thirteen fields give four pairs; the last is field(11) and
                                    ' field(12).
                                    Case 13
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                    ' Fifteen fields give five pairs. In general pair k uses
                                    ' field(3+2k) and field(4+2k), here for k = 1 to 5.
                                    Case 15
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)

                                    ' Seventeen fields give six pairs, up to field(15) and
                                    ' field(16).
                                    Case 17
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16

                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                    ' From 19 fields (seven pairs) upward, the first value is
                                    ' routed through an Int32 before being passed on. The other
                                    ' values stay as received.
                                    Case 19

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16

                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        ' The implicit conversion turns text such as "0150" or "
                                        ' 150" into 150 and back into "150", so the first value
                                        ' loses leading zeros and padding. A decimal such as
                                        ' "12.5" is rounded to the even integer 12, and text that
                                        ' is not a number makes the assignment throw
                                        ' InvalidCastException.
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)

                                    ' Twenty-one fields give eight pairs, through field(19) and
                                    ' field(20), with the first value normalised as in the
                                    ' 19-field case.
                                    Case 21
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim

                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)


                                    ' Twenty-three fields give nine pairs, the ninth at field(21)
                                    ' and field(22).
                                    Case 23

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString


                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)

                                    ' Twenty-five fields give ten pairs, up to field(23) and
                                    ' field(24).
                                    Case 25
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String

                                        Dim HH_value_ch10 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString


                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)


                                    ' Twenty-seven fields give eleven pairs, ending at field(25)
                                    ' and field(26).
                                    Case 27
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16
                                        Dim HH_ch11 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String

                                        Dim HH_value_ch10 As String
                                        Dim HH_value_ch11 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString


                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim

                                        HH_ch11 = Convert.ToInt16(field(25).Trim)
                                        HH_value_ch11 = field(26).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch11, HH_value_ch11)

                                    ' Twenty-nine fields is the largest length handled: twelve
                                    ' pairs, one for each of channels 0 to 11 when every channel
                                    ' appears once.
                                    Case 29
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16
                                        Dim HH_ch11 As Int16
                                        Dim HH_ch12 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String
                                        Dim HH_value_ch10 As String
                                        Dim HH_value_ch11 As String
                                        Dim HH_value_ch12 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        Dim int_value_ch1 As Int32
                                        int_value_ch1 = field(6).Trim
                                        HH_value_ch1 = int_value_ch1.ToString


                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim

                                        HH_ch11 = Convert.ToInt16(field(25).Trim)
                                        HH_value_ch11 = field(26).Trim

                                        HH_ch12 = Convert.ToInt16(field(27).Trim)
                                        HH_value_ch12 = field(28).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch11, HH_value_ch11)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch12, HH_value_ch12)

                                End Select


                                ' The HD counter advances even when the length matched no case, so
                                ' the next HD line still goes to the next slot.
                                itm(inx) += 1

                            ' HU mirrors HD under counter itm(19), with the same field layout and
                            ' the same cases for 7 to 29 fields. It also clears all twelve fgTh
                            ' flags of its own slot first.
                            Case "HU"
                                inx = 19
                                Info_NET(itm(inx)).ch0.fgTh = False
                                Info_NET(itm(inx)).ch1.fgTh = False
                                Info_NET(itm(inx)).ch2.fgTh = False
                                Info_NET(itm(inx)).ch3.fgTh = False
                                Info_NET(itm(inx)).ch4.fgTh = False
                                Info_NET(itm(inx)).ch5.fgTh = False
                                Info_NET(itm(inx)).ch6.fgTh = False
                                Info_NET(itm(inx)).ch7.fgTh = False
                                Info_NET(itm(inx)).ch8.fgTh = False
                                Info_NET(itm(inx)).ch9.fgTh = False
                                Info_NET(itm(inx)).ch10.fgTh = False
                                Info_NET(itm(inx)).ch11.fgTh = False

                                ' True here is the argument that sets the HU calls apart from the
                                ' HD calls.
                                Dim fg_th As Boolean = True

                                Dim item1 As Integer = itm(inx)
                                Select Case field.Length

                                    ' One pair. Example: fields 5 and 6 = "0" and "900" pass
                                    ' channel 0 and value "900" with fg_th True.
                                    Case 7
                                        Dim HH_ch1 As Int16
                                        Dim HH_value_ch1 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)

                                    Case 9
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)

                                    Case 11
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)

                                    Case 13
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)


                                    Case 15
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim

                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)

                                    Case 17

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)


                                    ' Unlike HD, the HU cases for 19 fields and longer pass the
                                    ' first value as received, with no Int32 round trip. "0150"
                                    ' therefore reaches inserisci_SogliaAllarme_NET unchanged.
                                    Case 19

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16

                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)

                                    Case 21

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String

                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim

                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)


                                    Case 23

                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)

                                    Case 25
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String

                                        Dim HH_value_ch10 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)


                                    Case 27
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16
                                        Dim HH_ch11 As Int16


                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String

                                        Dim HH_value_ch10 As String
                                        Dim HH_value_ch11 As String
                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim

                                        HH_ch11 = Convert.ToInt16(field(25).Trim)
                                        HH_value_ch11 = field(26).Trim

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch11, HH_value_ch11)


                                    ' Twelve pairs, from field(5) through field(28).
                                    Case 29
                                        Dim HH_ch1 As Int16
                                        Dim HH_ch2 As Int16
                                        Dim HH_ch3 As Int16
                                        Dim HH_ch4 As Int16
                                        Dim HH_ch5 As Int16
                                        Dim HH_ch6 As Int16
                                        Dim HH_ch7 As Int16
                                        Dim HH_ch8 As Int16
                                        Dim HH_ch9 As Int16
                                        Dim HH_ch10 As Int16
                                        Dim HH_ch11 As Int16
                                        Dim HH_ch12 As Int16
                                        Dim HH_value_ch1 As String
                                        Dim HH_value_ch2 As String
                                        Dim HH_value_ch3 As String
                                        Dim HH_value_ch4 As String
                                        Dim HH_value_ch5 As String
                                        Dim HH_value_ch6 As String
                                        Dim HH_value_ch7 As String
                                        Dim HH_value_ch8 As String
                                        Dim HH_value_ch9 As String
                                        Dim HH_value_ch10 As String
                                        Dim HH_value_ch11 As String
                                        Dim HH_value_ch12 As String


                                        HH_ch1 = Convert.ToInt16(field(5).Trim)
                                        HH_value_ch1 = field(6).Trim

                                        HH_ch2 = Convert.ToInt16(field(7).Trim)
                                        HH_value_ch2 = field(8).Trim
                                        HH_ch3 = Convert.ToInt16(field(9).Trim)
                                        HH_value_ch3 = field(10).Trim
                                        HH_ch4 = Convert.ToInt16(field(11).Trim)
                                        HH_value_ch4 = field(12).Trim
                                        HH_ch5 = Convert.ToInt16(field(13).Trim)
                                        HH_value_ch5 = field(14).Trim

                                        HH_ch6 = Convert.ToInt16(field(15).Trim)
                                        HH_value_ch6 = field(16).Trim
                                        HH_ch7 = Convert.ToInt16(field(17).Trim)
                                        HH_value_ch7 = field(18).Trim


                                        HH_ch8 = Convert.ToInt16(field(19).Trim)
                                        HH_value_ch8 = field(20).Trim

                                        HH_ch9 = Convert.ToInt16(field(21).Trim)
                                        HH_value_ch9 = field(22).Trim

                                        HH_ch10 = Convert.ToInt16(field(23).Trim)
                                        HH_value_ch10 = field(24).Trim

                                        HH_ch11 = Convert.ToInt16(field(25).Trim)
                                        HH_value_ch11 = field(26).Trim

                                        HH_ch12 = Convert.ToInt16(field(27).Trim)
                                        HH_value_ch12 = field(28).Trim


                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch1, HH_value_ch1)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch2, HH_value_ch2)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch3, HH_value_ch3)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch4, HH_value_ch4)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch5, HH_value_ch5)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch6, HH_value_ch6)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch7, HH_value_ch7)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch8, HH_value_ch8)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch9, HH_value_ch9)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch10, HH_value_ch10)

                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch11, HH_value_ch11)
                                        inserisci_SogliaAllarme_NET(Info_NET, item1, fg_th, HH_ch12, HH_value_ch12)

                                End Select


                                ' Advances whatever the length, like HD.
                                itm(inx) += 1
                            ' HH walks the pairs with a loop instead of fixed cases: w = 5, 7, 9
                            ' and so on, with the channel at field(w) and the value at field(w +
                            ' 1).
                            Case "HH"

                                inx = 20
                                For w = 5 To field.Length - 1 Step 2
                                    ' Channels are matched as the text "0" to "11", so "00" or
                                    ' "12" match nothing and that pair is skipped. Example: fields
                                    ' 5 to 8 = "0", "12", "3", "7" set ch0 to "12" and ch3 to "7".
                                    Select Case field(w).Trim
                                        Case "0"
                                            Info_NET(itm(inx)).ch0.isteresi_soglia = field(w + 1).Trim
                                        Case "1"
                                            Info_NET(itm(inx)).ch1.isteresi_soglia = field(w + 1).Trim
                                        Case "2"
                                            Info_NET(itm(inx)).ch2.isteresi_soglia = field(w + 1).Trim
                                        Case "3"
                                            Info_NET(itm(inx)).ch3.isteresi_soglia = field(w + 1).Trim
                                        Case "4"
                                            Info_NET(itm(inx)).ch4.isteresi_soglia = field(w + 1).Trim
                                        Case "5"
                                            Info_NET(itm(inx)).ch5.isteresi_soglia = field(w + 1).Trim
                                        Case "6"
                                            Info_NET(itm(inx)).ch6.isteresi_soglia = field(w + 1).Trim
                                        Case "7"
                                            Info_NET(itm(inx)).ch7.isteresi_soglia = field(w + 1).Trim
                                        Case "8"
                                            Info_NET(itm(inx)).ch8.isteresi_soglia = field(w + 1).Trim
                                        Case "9"
                                            Info_NET(itm(inx)).ch9.isteresi_soglia = field(w + 1).Trim
                                        Case "10"
                                            Info_NET(itm(inx)).ch10.isteresi_soglia = field(w + 1).Trim
                                        Case "11"
                                            Info_NET(itm(inx)).ch11.isteresi_soglia = field(w + 1).Trim

                                    End Select
                                Next
                                ' Each HH line fills one slot. A channel listed twice keeps the
                                ' later value, and unlisted channels keep their previous
                                ' isteresi_soglia, since nothing is cleared first.
                                itm(inx) += 1
                            ' Hd uses the same loop under counter itm(21) and writes
                            ' isteresi_temporale. "Hd" and "HD" are distinct codes because
                            ' matching is case-sensitive.
                            Case "Hd"

                                inx = 21
                                For w = 5 To field.Length - 1 Step 2
                                    Select Case field(w).Trim
                                        Case "0"

                                            Info_NET(itm(inx)).ch0.isteresi_temporale = field(w + 1).Trim
                                        Case "1"

                                            Info_NET(itm(inx)).ch1.isteresi_temporale = field(w + 1).Trim
                                        Case "2"

                                            Info_NET(itm(inx)).ch2.isteresi_temporale = field(w + 1).Trim
                                        Case "3"

                                            Info_NET(itm(inx)).ch3.isteresi_temporale = field(w + 1).Trim
                                        Case "4"

                                            Info_NET(itm(inx)).ch4.isteresi_temporale = field(w + 1).Trim
                                        Case "5"

                                            Info_NET(itm(inx)).ch5.isteresi_temporale = field(w + 1).Trim
                                        Case "6"

                                            Info_NET(itm(inx)).ch6.isteresi_temporale = field(w + 1).Trim
                                        Case "7"

                                            Info_NET(itm(inx)).ch7.isteresi_temporale = field(w + 1).Trim
                                        Case "8"

                                            Info_NET(itm(inx)).ch8.isteresi_temporale = field(w + 1).Trim
                                        Case "9"

                                            Info_NET(itm(inx)).ch9.isteresi_temporale = field(w + 1).Trim
                                        Case "10"

                                            Info_NET(itm(inx)).ch10.isteresi_temporale = field(w + 1).Trim
                                        Case "11"

                                            Info_NET(itm(inx)).ch11.isteresi_temporale = field(w + 1).Trim

                                    End Select
                                Next

                                ' Like HH, Hd clears no channel first, so unlisted channels keep
                                ' the values the slot already held.
                                itm(inx) += 1

                            ' Gmu clears fgUserCode on all twelve channels of its slot and then
                            ' passes each pair, with the slot index, to loadUserCodeMeasure.
                            Case "Gmu"

                                inx = 22
                                ' With five fields or fewer there are no pairs, and the slot's
                                ' fgUserCode flags are left as they were. The counter still
                                ' advances below.
                                If field.Length > 5 Then
                                    Info_NET(itm(inx)).ch0.fgUserCode = False
                                    Info_NET(itm(inx)).ch1.fgUserCode = False
                                    Info_NET(itm(inx)).ch2.fgUserCode = False
                                    Info_NET(itm(inx)).ch3.fgUserCode = False
                                    Info_NET(itm(inx)).ch4.fgUserCode = False
                                    Info_NET(itm(inx)).ch5.fgUserCode = False

                                    Info_NET(itm(inx)).ch6.fgUserCode = False
                                    Info_NET(itm(inx)).ch7.fgUserCode = False

                                    Info_NET(itm(inx)).ch8.fgUserCode = False
                                    Info_NET(itm(inx)).ch9.fgUserCode = False

                                    Info_NET(itm(inx)).ch10.fgUserCode = False
                                    Info_NET(itm(inx)).ch11.fgUserCode = False

                                    Dim item1 As Integer = itm(inx)
                                    ' The pair count is (field.Length - 5) / 2, so 7 fields give 1
                                    ' and 29 give 12. Each Case calls loadUserCodeMeasure once per
                                    ' pair, in field order.
                                    Dim n_ch As Integer = (field.Length - 5) / 2
                                    Dim value_uch As String = ""
                                    Dim value_uch_ch As String = ""
                                    ' A count outside 1 to 12 matches no Case, so nothing is
                                    ' loaded, but fgUserCode has already been cleared for the
                                    ' slot.
                                    Select Case n_ch
                                        Case 1

                                            ' In every pair the odd-indexed field goes to the
                                            ' third argument of loadUserCodeMeasure and the
                                            ' following even-indexed field to the fourth.
                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim

                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Two pairs: fields 5 and 6, then fields 7 and 8.
                                        Case 2
                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)
                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)


                                        ' Three pairs, ending with fields 9 and 10; 11 fields in
                                        ' total.
                                        Case 3
                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Four pairs, the last at fields 11 and 12.
                                        Case 4
                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Five pairs over fields 5 to 14.
                                        Case 5
                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)


                                        ' Six pairs over fields 5 to 16, 17 fields in total.
                                        Case 6

                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)


                                        ' Seven pairs; the last pair is fields 17 and 18.
                                        Case 7

                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Eight pairs, up to fields 19 and 20.
                                        Case 8


                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(19).Trim
                                            value_uch_ch = field(20).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Nine pairs, ending with fields 21 and 22.
                                        Case 9


                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(19).Trim
                                            value_uch_ch = field(20).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(21).Trim
                                            value_uch_ch = field(22).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                        ' Ten pairs, the tenth at fields 23 and 24.
                                        Case 10


                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(19).Trim
                                            value_uch_ch = field(20).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(21).Trim
                                            value_uch_ch = field(22).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(23).Trim
                                            value_uch_ch = field(24).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)


                                        ' Eleven pairs over fields 5 to 26.
                                        Case 11


                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(19).Trim
                                            value_uch_ch = field(20).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(21).Trim
                                            value_uch_ch = field(22).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(23).Trim
                                            value_uch_ch = field(24).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(25).Trim
                                            value_uch_ch = field(26).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)


                                        ' Twelve pairs, fields 5 to 28, the most this switch
                                        ' handles.
                                        Case 12

                                            value_uch = field(5).Trim
                                            value_uch_ch = field(6).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(7).Trim
                                            value_uch_ch = field(8).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(9).Trim
                                            value_uch_ch = field(10).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(11).Trim
                                            value_uch_ch = field(12).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(13).Trim
                                            value_uch_ch = field(14).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(15).Trim
                                            value_uch_ch = field(16).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(17).Trim
                                            value_uch_ch = field(18).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(19).Trim
                                            value_uch_ch = field(20).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(21).Trim
                                            value_uch_ch = field(22).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(23).Trim
                                            value_uch_ch = field(24).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(25).Trim
                                            value_uch_ch = field(26).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                            value_uch = field(27).Trim
                                            value_uch_ch = field(28).Trim
                                            loadUserCodeMeasure(Info_NET, item1, value_uch, value_uch_ch)

                                    End Select
                                End If

                                ' Advances once per Gmu line, whether or not the line held any
                                ' pairs.
                                itm(inx) += 1

                        End Select

                        ' Counts each 'x' line with '&' in field(4), whatever its record type,
                        ' including types with no case above. This tally is what the Bx check
                        ' compares with field(4). It is a form field that this method never
                        ' resets, so the count carries over from one call to the next.
                        varclientB_x = varclientB_x + 1
                    End If

            End Select


        Next


    End Sub


End Class
