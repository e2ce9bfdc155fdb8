' Ensures that a MySQL database named hd35ap_s and its infonet_server table exist on the server
' described by the Variabili connection settings. The form's one method opens a connection and
' creates and selects the database. It then builds a single CREATE TABLE statement line by line
' and runs it on the same connection before disposing it. Both statements use IF NOT EXISTS, so
' the method can run on every start without touching existing data. Failures after the connection
' opens are caught and end the method without reporting anything to the caller.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography

Imports System.Xml.Serialization

Imports TcpComm

Imports System.Runtime.InteropServices.ComTypes


Partial Public Class FormDeviceSetup
    Inherits System.Windows.Forms.Form



    '-----------------------------------------------------------------------------------
    'creazione tabella infonet_server
    '-----------------------------------------------------------------------------------
    Private Sub creaTabella_infonet_server()

        ' The database name is concatenated straight into three SQL statements (CREATE DATABASE,
        ' USE and the qualified table name), so it must stay a valid unquoted MySQL identifier.
        Dim dbname As String = "hd35ap_s"

        ' Builds a MySQL connection string from the shared Variabili settings, with no database
        ' selected at this point. Allow User Variables=True lets SQL text contain @name session
        ' variables without the MySQL connector treating them as missing parameters.
        Dim connStr As String = _
                  String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", _
                  Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text)

        ' A single connection is shared by every command below, so the USE issued in the first
        ' block still applies when the table is created.
        Dim conn As New MySqlConnection(connStr)

        ' Open sits outside both Try blocks, so a bad host, port or credential raises an exception
        ' straight to the caller, and the connection is not disposed on that path.
        conn.Open()

        ' First phase: if the database cannot be created or selected, the table step is skipped
        ' entirely.
        Try
            'apre il database oppure lo crea se non esiste
            Dim command As MySqlCommand
            ' IF NOT EXISTS makes this a no-op when hd35ap_s is already present, so repeated calls
            ' keep existing tables and rows.
            command = New MySqlCommand("create database if not exists " + dbname + ";", conn)
            command.ExecuteNonQuery()

            ' Makes hd35ap_s the session's default schema. The table statement below names the
            ' schema explicitly as well, so it does not rely on this step alone.
            command = New MySqlCommand("use " + dbname + ";", conn)
            command.ExecuteNonQuery()


        Catch ex As Exception

            ' Releases the connection before leaving, because the Exit Sub below bypasses the
            ' Dispose at the end of the method.
            conn.Dispose()
            ' Leaving here means the CREATE TABLE is never attempted when the database step fails.
            Exit Sub

        End Try


        ' Second phase: any error while running the table statement is caught by the empty
        ' handler. Control then falls through to the final Dispose.
        Try
            ' Despite its name, this variable accumulates the whole CREATE TABLE statement text
            ' rather than a table name. Each fragment ends with a comma and vbCrLf, and MySQL
            ' treats the line breaks as ordinary whitespace.
            Dim tablename As String = ""
            'creo la tabella
            tablename = "create table if not exists " + dbname + ".infonet_server (" + vbCrLf
            ' macaddress is the primary key declared at the end of the statement, so each row is
            ' identified by this value.
            tablename = tablename + "macaddress varchar(255)," + vbCrLf
            tablename = tablename + "apmacaddress varchar(255)," + vbCrLf
            tablename = tablename + "fgviewsn int," + vbCrLf
            ' The VARCHAR widths are enforced by MySQL. In strict mode an over-long value such as
            ' a 9-character instrsn is rejected, and otherwise it is truncated with a warning.
            tablename = tablename + "instrsn varchar(8)," + vbCrLf
            tablename = tablename + "addrid varchar(3)," + vbCrLf
            tablename = tablename + "instrtype varchar(4)," + vbCrLf
            tablename = tablename + "instrmodel varchar(50)," + vbCrLf
            tablename = tablename + "groupname varchar(20)," + vbCrLf
            tablename = tablename + "usercode varchar(20)," + vbCrLf

            ' Firmware version, firmware date and recstruct are stored as free text up to 50
            ' characters, not as numeric or date types.
            tablename = tablename + "instrfirmver varchar(50)," + vbCrLf
            tablename = tablename + "instrfirmdate varchar(50)," + vbCrLf
            tablename = tablename + "recstruct varchar(50)," + vbCrLf

            ' First of twelve repeated blocks with suffixes _1 to _12. Each block has the same ten
            ' columns in the same order: fgtype, type, text, um, al_low, al_high, min_y, max_y,
            ' color, res. The twelve blocks add 12 × 10 = 120 columns.
            tablename = tablename + "fgtype_1 int," + vbCrLf
            tablename = tablename + "type_1 int," + vbCrLf
            tablename = tablename + "text_1 varchar(50)," + vbCrLf
            tablename = tablename + "um_1 int," + vbCrLf
            ' The al_low/al_high and min_y/max_y pairs are DOUBLE. They are the only
            ' floating-point columns in the table.
            tablename = tablename + "al_low_1 double," + vbCrLf
            tablename = tablename + "al_high_1 double," + vbCrLf
            tablename = tablename + "min_y_1 double," + vbCrLf
            tablename = tablename + "max_y_1 double," + vbCrLf
            tablename = tablename + "color_1 int," + vbCrLf
            tablename = tablename + "res_1 int," + vbCrLf

            ' Block 2 repeats block 1's layout exactly. A column added to one block must be added
            ' to all twelve by hand to keep the blocks parallel.
            tablename = tablename + "fgtype_2 int," + vbCrLf
            tablename = tablename + "type_2 int," + vbCrLf
            tablename = tablename + "text_2 varchar(50)," + vbCrLf
            tablename = tablename + "um_2 int," + vbCrLf
            tablename = tablename + "al_low_2 double," + vbCrLf
            tablename = tablename + "al_high_2 double," + vbCrLf
            tablename = tablename + "min_y_2 double," + vbCrLf
            tablename = tablename + "max_y_2 double," + vbCrLf
            tablename = tablename + "color_2 int," + vbCrLf
            tablename = tablename + "res_2 int," + vbCrLf

            tablename = tablename + "fgtype_3 int," + vbCrLf
            tablename = tablename + "type_3 int," + vbCrLf
            tablename = tablename + "text_3 varchar(50)," + vbCrLf
            tablename = tablename + "um_3 int," + vbCrLf
            tablename = tablename + "al_low_3 double," + vbCrLf
            tablename = tablename + "al_high_3 double," + vbCrLf
            tablename = tablename + "min_y_3 double," + vbCrLf
            tablename = tablename + "max_y_3 double," + vbCrLf
            tablename = tablename + "color_3 int," + vbCrLf
            tablename = tablename + "res_3 int," + vbCrLf

            tablename = tablename + "fgtype_4 int," + vbCrLf
            tablename = tablename + "type_4 int," + vbCrLf
            tablename = tablename + "text_4 varchar(50)," + vbCrLf
            tablename = tablename + "um_4 int," + vbCrLf
            tablename = tablename + "al_low_4 double," + vbCrLf
            tablename = tablename + "al_high_4 double," + vbCrLf
            tablename = tablename + "min_y_4 double," + vbCrLf
            tablename = tablename + "max_y_4 double," + vbCrLf
            tablename = tablename + "color_4 int," + vbCrLf
            tablename = tablename + "res_4 int," + vbCrLf

            ' Blocks 5 through 12 continue the same pattern. Only the numeric suffix changes
            ' between them.
            tablename = tablename + "fgtype_5 int," + vbCrLf
            tablename = tablename + "type_5 int," + vbCrLf
            tablename = tablename + "text_5 varchar(50)," + vbCrLf
            tablename = tablename + "um_5 int," + vbCrLf
            tablename = tablename + "al_low_5 double," + vbCrLf
            tablename = tablename + "al_high_5 double," + vbCrLf
            tablename = tablename + "min_y_5 double," + vbCrLf
            tablename = tablename + "max_y_5 double," + vbCrLf
            tablename = tablename + "color_5 int," + vbCrLf
            tablename = tablename + "res_5 int," + vbCrLf

            tablename = tablename + "fgtype_6 int," + vbCrLf
            tablename = tablename + "type_6 int," + vbCrLf
            tablename = tablename + "text_6 varchar(50)," + vbCrLf
            tablename = tablename + "um_6 int," + vbCrLf
            tablename = tablename + "al_low_6 double," + vbCrLf
            tablename = tablename + "al_high_6 double," + vbCrLf
            tablename = tablename + "min_y_6 double," + vbCrLf
            tablename = tablename + "max_y_6 double," + vbCrLf
            tablename = tablename + "color_6 int," + vbCrLf
            tablename = tablename + "res_6 int," + vbCrLf

            tablename = tablename + "fgtype_7 int," + vbCrLf
            tablename = tablename + "type_7 int," + vbCrLf
            tablename = tablename + "text_7 varchar(50)," + vbCrLf
            tablename = tablename + "um_7 int," + vbCrLf
            tablename = tablename + "al_low_7 double," + vbCrLf
            tablename = tablename + "al_high_7 double," + vbCrLf
            tablename = tablename + "min_y_7 double," + vbCrLf
            tablename = tablename + "max_y_7 double," + vbCrLf
            tablename = tablename + "color_7 int," + vbCrLf
            tablename = tablename + "res_7 int," + vbCrLf

            tablename = tablename + "fgtype_8 int," + vbCrLf
            tablename = tablename + "type_8 int," + vbCrLf
            tablename = tablename + "text_8 varchar(50)," + vbCrLf
            tablename = tablename + "um_8 int," + vbCrLf
            tablename = tablename + "al_low_8 double," + vbCrLf
            tablename = tablename + "al_high_8 double," + vbCrLf
            tablename = tablename + "min_y_8 double," + vbCrLf
            tablename = tablename + "max_y_8 double," + vbCrLf
            tablename = tablename + "color_8 int," + vbCrLf
            tablename = tablename + "res_8 int," + vbCrLf

            tablename = tablename + "fgtype_9 int," + vbCrLf
            tablename = tablename + "type_9 int," + vbCrLf
            tablename = tablename + "text_9 varchar(50)," + vbCrLf
            tablename = tablename + "um_9 int," + vbCrLf
            tablename = tablename + "al_low_9 double," + vbCrLf
            tablename = tablename + "al_high_9 double," + vbCrLf
            tablename = tablename + "min_y_9 double," + vbCrLf
            tablename = tablename + "max_y_9 double," + vbCrLf
            tablename = tablename + "color_9 int," + vbCrLf
            tablename = tablename + "res_9 int," + vbCrLf

            tablename = tablename + "fgtype_10 int," + vbCrLf
            tablename = tablename + "type_10 int," + vbCrLf
            tablename = tablename + "text_10 varchar(50)," + vbCrLf
            tablename = tablename + "um_10 int," + vbCrLf
            tablename = tablename + "al_low_10 double," + vbCrLf
            tablename = tablename + "al_high_10 double," + vbCrLf
            tablename = tablename + "min_y_10 double," + vbCrLf
            tablename = tablename + "max_y_10 double," + vbCrLf
            tablename = tablename + "color_10 int," + vbCrLf
            tablename = tablename + "res_10 int," + vbCrLf

            tablename = tablename + "fgtype_11 int," + vbCrLf
            tablename = tablename + "type_11 int," + vbCrLf
            tablename = tablename + "text_11 varchar(50)," + vbCrLf
            tablename = tablename + "um_11 int," + vbCrLf
            tablename = tablename + "al_low_11 double," + vbCrLf
            tablename = tablename + "al_high_11 double," + vbCrLf
            tablename = tablename + "min_y_11 double," + vbCrLf
            tablename = tablename + "max_y_11 double," + vbCrLf
            tablename = tablename + "color_11 int," + vbCrLf
            tablename = tablename + "res_11 int," + vbCrLf

            ' Block 12 is the last suffixed block. The suffixes run from 1 to 12, while the
            ' ch-prefixed columns further down run from ch0 to ch11, so the two groups use
            ' different index bases.
            tablename = tablename + "fgtype_12 int," + vbCrLf
            tablename = tablename + "type_12 int," + vbCrLf
            tablename = tablename + "text_12 varchar(50)," + vbCrLf
            tablename = tablename + "um_12 int," + vbCrLf
            tablename = tablename + "al_low_12 double," + vbCrLf
            tablename = tablename + "al_high_12 double," + vbCrLf
            tablename = tablename + "min_y_12 double," + vbCrLf
            tablename = tablename + "max_y_12 double," + vbCrLf
            tablename = tablename + "color_12 int," + vbCrLf
            tablename = tablename + "res_12 int," + vbCrLf

            ' The defaults are written as quoted strings, and MySQL converts them to INT. A row
            ' inserted without these columns gets a 300 × 600 form at position (0, 0).
            tablename = tablename + "x_form int default '0'," + vbCrLf
            tablename = tablename + "y_form int default '0'," + vbCrLf
            tablename = tablename + "w_form int default '300'," + vbCrLf
            tablename = tablename + "h_form int default '600'," + vbCrLf

            ' ipaddress sits between the form and graph geometry columns. Column order matters
            ' only to code that reads or writes the table by column position.
            tablename = tablename + "ipaddress varchar(50)," + vbCrLf
            ' Graph geometry defaults to a 300 × 300 area at (0, 0). This differs from the form's
            ' default height of 600.
            tablename = tablename + "x_graph int default '0'," + vbCrLf
            tablename = tablename + "y_graph int default '0'," + vbCrLf
            tablename = tablename + "w_graph int default '300'," + vbCrLf
            tablename = tablename + "h_graph int default '300'," + vbCrLf

            ' Start of six groups of twelve per-channel columns (ch0 to ch11). The groups are
            ' fgchpresent, maxth, minth, increment, isteresi_soglia and isteresi_temporale, which
            ' adds 6 × 12 = 72 columns. All of them are VARCHAR(50), so any numeric meaning is
            ' parsed by the code that reads them.
            tablename = tablename + "ch0_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch1_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch2_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch3_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch4_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch5_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch6_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch7_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch8_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch9_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch10_fgchpresent varchar(50)," + vbCrLf
            tablename = tablename + "ch11_fgchpresent varchar(50)," + vbCrLf

            ' The maximum and minimum thresholds are stored as text, unlike the DOUBLE
            ' al_low/al_high columns in the suffixed blocks. Comparisons done in SQL on these
            ' columns would therefore be string comparisons.
            tablename = tablename + "ch0_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch1_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch2_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch3_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch4_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch5_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch6_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch7_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch8_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch9_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch10_maxth varchar(50)," + vbCrLf
            tablename = tablename + "ch11_maxth varchar(50)," + vbCrLf

            tablename = tablename + "ch0_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch1_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch2_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch3_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch4_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch5_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch6_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch7_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch8_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch9_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch10_minth varchar(50)," + vbCrLf
            tablename = tablename + "ch11_minth varchar(50)," + vbCrLf

            ' The increment values are also text, one per channel from ch0 to ch11.
            tablename = tablename + "ch0_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch1_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch2_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch3_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch4_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch5_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch6_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch7_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch8_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch9_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch10_increment varchar(50)," + vbCrLf
            tablename = tablename + "ch11_increment varchar(50)," + vbCrLf

            ' isteresi_soglia and isteresi_temporale are two separate per-channel groups.
            ' fg_presenza_isteresi below is a single flag for the whole row, not a per-channel
            ' value.
            tablename = tablename + "ch0_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch1_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch2_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch3_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch4_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch5_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch6_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch7_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch8_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch9_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch10_isteresi_soglia varchar(50)," + vbCrLf
            tablename = tablename + "ch11_isteresi_soglia varchar(50)," + vbCrLf

            tablename = tablename + "ch0_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch1_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch2_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch3_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch4_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch5_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch6_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch7_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch8_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch9_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch10_isteresi_temporale varchar(50)," + vbCrLf
            tablename = tablename + "ch11_isteresi_temporale varchar(50)," + vbCrLf


            ' Six row-level settings, each stored as VARCHAR(50), with no per-channel split.
            tablename = tablename + "rf_log_time varchar(50)," + vbCrLf
            tablename = tablename + "meas_time varchar(50)," + vbCrLf
            tablename = tablename + "logmode varchar(50)," + vbCrLf
            tablename = tablename + "logstatus varchar(50)," + vbCrLf
            tablename = tablename + "nlog_page varchar(50)," + vbCrLf
            tablename = tablename + "fg_presenza_isteresi varchar(50)," + vbCrLf


            ' The final per-channel group, again twelve columns from ch0 to ch11. It brings the
            ' total to 12 + 120 + 9 + 72 + 6 + 12 = 231 columns.
            tablename = tablename + "ch0_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch1_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch2_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch3_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch4_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch5_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch6_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch7_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch8_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch9_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch10_fgmeasname_config varchar(50)," + vbCrLf
            tablename = tablename + "ch11_fgmeasname_config varchar(50)," + vbCrLf


            ' The primary key closes the column list, and the fragment above it ends with the
            ' comma this clause needs. In MySQL a primary key column is implicitly NOT NULL, so an
            ' insert without macaddress or with a duplicate macaddress is rejected.
            tablename = tablename + "primary key (macaddress)) " + vbCrLf
            ' The trailing semicolon is accepted by the MySQL connector for a single statement.
            tablename = tablename + ";"

            ' This command variable is declared inside this Try block. It does not clash with the
            ' one declared in the first Try block, because each block has its own scope.
            Dim command As MySqlCommand
            command = New MySqlCommand(tablename, conn)
            ' Any failure here, such as a rejected definition or a lost connection, is swallowed
            ' by the empty Catch below. The caller cannot tell whether the table was created.
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' Disposing the connection closes it. This is reached whether the table statement
        ' succeeded or not, but not when the database step exited early or Open threw.
        conn.Dispose()

    End Sub



End Class
