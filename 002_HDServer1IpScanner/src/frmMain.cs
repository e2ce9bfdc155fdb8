/*
 * Scans an IPv4 address range for hosts that answer a ping, keeps those whose MAC text starts with
 * a listed prefix, and lists them. Unless scan-only mode is on, it then opens a TCP connection to
 * each listed host and reads serial, model, server address and status through a line-based text
 * protocol. The Connect and Disconnect buttons reuse the same connection and protocol code to
 * write a server address and a status to the checked hosts. backgroundWorker1 runs ExecutePing,
 * its completion handler starts backgroundWorker2 for richiestaInfo, and that completion
 * re-enables the buttons and pre-checks rows. Each host conversation is a loop that advances the
 * step counter GetIni_NET through per-command states (fg_CMD_*), sends the head of the
 * ListBox_SerCmd queue through sender_Sock and polls for reply lines, which ParseData applies;
 * init_var resets the step states before each host. Settings live in text files under
 * Variabili.DirectoryIni and in Properties.Settings.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Text;
using System.Windows.Forms;
using System.Net;
using System.Net.NetworkInformation;
using haglazMedia.Base.Logging;
using System.Net.Sockets;
using System.Diagnostics;
using System.Security.Permissions;
using MySql.Data.MySqlClient;
using System.IO;

namespace HDServer1.IpScanner
{
    public partial class frmMain : Form
    {
        #region Connessione-USB

        /// <summary>
        /// Shared by every get/set step method: each one replaces it with a new running Stopwatch
        /// when it queues its command, and reads it while waiting for the reply. Only one command
        /// can be timed at a time.
        /// </summary>
        private Stopwatch stopwatch;

        /// <summary>
        /// Wait limit for a reply, compared with Stopwatch.Elapsed.TotalSeconds, so a silent host
        /// keeps a step waiting 300 seconds. The socket's ReceiveTimeout does not shorten this,
        /// because receiveData calls Receive only when bytes are already available.
        /// </summary>
        const int TIMEOUT = 300;

        /// <summary>
        /// Reply fields matched by ParseData: the text after '&gt;' in the first field must equal
        /// ANS_SINC_0, and the third field is compared with ANS_ACK or ANS_NAK. ANS_PW_KO and
        /// ANS_BUSY are not matched there, so a reply carrying either leaves the waiting step
        /// untouched until its timeout.
        /// </summary>
        const string ANS_SINC_0 = "0";
        const string ANS_PW_KO = "#";
        const string ANS_ACK = "&";
        const string ANS_NAK = "?";
        const string ANS_BUSY = "$";

        /// <summary>
        /// One socket at a time: Connecting_TCP_Client replaces it for each host, InviaDato and
        /// receiveData use it, and the per-host loops dispose it when that host's conversation
        /// ends.
        /// </summary>
        Socket sender_Sock;

        /// <summary>
        /// Command names written after addr_ap when queuing and compared with the second reply
        /// field in ParseData, so a name here must match exactly the text the device echoes back.
        /// </summary>
        const string CMD_PC = "PC";
        const string CMD_PW = "PW";
        const string CMD_DGSWSERVER = "DGsWSERVER";
        const string CMD_DGSP = "DGsP";
        const string CMD_P1 = "P1";
        const string CMD_G0 = "G0";
        const string CMD_GGSWSERVER = "GGsWSERVER";
        const string CMD_GGSP = "GGsP";

        #endregion

        /// <summary>
        /// True from construction until frmMain_Load finishes, so that loading Nm_ipport_client
        /// from its file does not write the file straight back in Nm_ipport_client_ValueChanged.
        /// thisClosing stops UI from touching controls once closing has begun.
        /// </summary>
        bool fg_load = true;
        bool thisClosing = false;
        /// <summary>
        /// Results of the last read: ParseData fills ModelType from the G0 reply and IP_server and
        /// IP_status from the GGsWSERVER and GGsP replies, and the set steps copy the values they
        /// wrote. The host loops then copy them into the row's Model, IP server and Status columns.
        /// </summary>
        string ModelType = "";
        string IP_server = "";
        string IP_status = "";

        #region var connessione

        /// <summary>
        /// fg_new_command allows the next queued command to be sent. m_receiveBuffer collects
        /// reply text until a line feed arrives.
        /// </summary>
        bool fg_new_command = false;
        string m_receiveBuffer = "";

        /// <summary>
        /// Per-command state: -1 finished, 0 queue the command, 1 waiting for a reply, 2
        /// acknowledged, 3 timed out or refused; fg_CMD_P1 also uses 6 and 8 for the reported
        /// level. ParseData moves a state from 1 to 2 or 3, and the step method turns 2 or 3 into
        /// the next GetIni_NET value.
        /// </summary>
        int fg_CMD_PW = -1;
        int fg_CMD_DGSWSERVER = -1;
        int fg_CMD_DGSP = -1;
        int fg_CMD_GGSWSERVER = -1;
        int fg_CMD_GGSP = -1;
        int fg_CMD_P1 = -1;
        int fg_CMD_G0 = -1;
        int fg_CMD_PC = -1;
        /// <summary>
        /// Step counter of the current host conversation; the calling loop picks the step method
        /// from it and leaves when it becomes -1. init_var sets it to 0 before each host.
        /// </summary>
        int GetIni_NET = -1;

        /// <summary>
        /// Address prefix put in front of every command. ParseData only requires a reply to carry
        /// some number from 0 to 255 in the same five-character frame, not this particular one.
        /// </summary>
        string addr_ap = "<000>";
        #endregion

        /// <summary>
        /// _NetWork supplies the interface list, the interface details, the ping and the address
        /// and mask used for the scan range; _Inf keeps the last list read by FillInterfaces.
        /// </summary>
        Network _NetWork = null;
        NetworkInterface[] _Inf = null;

        /// <summary>
        /// Set by cmdStop_Click and checked by ExecutePing after each address; the completion
        /// handlers clear it so the next scan runs to the end.
        /// </summary>
        bool _StopScan = false;
        /// <summary>
        /// Lower-case MAC prefixes from listmac.txt, rebuilt by LoadFilterMac on load and again
        /// before every scan.
        /// </summary>
        List<string> _ListMac = new List<string>();

        /// <summary>
        /// Port text used by Connecting_TCP_Client for every host connection; stored in
        /// tcpclientport.txt and mirrored by Nm_ipport_client.
        /// </summary>
        string tcpclientport = "5100";
        /// <summary>
        /// Localized texts indexed by number, filled by caricaLabel and assigned to the controls in
        /// the constructor.
        /// </summary>
        public string[] StringaTesto = new string[50];

        // testi localizzati
        // ##############################################

        public void caricaLabel(string Language)
        {
            // Fills indices 0 to 39 for the given language code. A code with no case leaves every
            // entry at its previous value, null on first use, so the constructor would then assign
            // null texts to the controls.
            switch (Language)
            {
                case "ENG":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Details:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "IP Server Address";
                    StringaTesto[5] = "SET IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Name";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Model";
                    StringaTesto[11] = "Start with default browser...";
                    StringaTesto[12] = "Select ALL";
                    StringaTesto[13] = "Select ALL";
                    StringaTesto[14] = "Select NONE";
                    StringaTesto[15] = "Select NONE";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "MAC List";
                    StringaTesto[18] = "Success State";
                    StringaTesto[19] = "Timeout (ms):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolve Host Name";
                    StringaTesto[23] = "to";
                    StringaTesto[24] = "Scan-Range:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Select a Device!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Status";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Select ONLY not alredy connected";
                    StringaTesto[34] = "ONLY IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;
                case "ITA":

                    StringaTesto[0] = "Interfaccia";
                    StringaTesto[1] = "Dettagli:";
                    StringaTesto[2] = "Interfaccia:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "Indirizzo IP Server";
                    StringaTesto[5] = "Imposta IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Nome";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Modello";
                    StringaTesto[11] = "Inizia con il browser predefinito...";
                    StringaTesto[12] = "Seleziona TUTTO";
                    StringaTesto[13] = "Seleziona TUTTO";
                    StringaTesto[14] = "Deseleziona TUTTO";
                    StringaTesto[15] = "Deseleziona TUTTO";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "Lista MAC";
                    StringaTesto[18] = "Stato di successo";
                    StringaTesto[19] = "Timeout (ms):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Risolvi nome Host";
                    StringaTesto[23] = "a";
                    StringaTesto[24] = "Cerca da:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Selezionare un dispositivo!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Stato";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Porta";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Seleziona SOLO non già connessi";
                    StringaTesto[34] = "Solo Scansione IP";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Connessione Server";
                    StringaTesto[38] = "CONNETTI";
                    StringaTesto[39] = "DISCONNETTI";

                    break;

                case "TED":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Details:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "IP Server Address";
                    StringaTesto[5] = "SET IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Name";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Model";
                    StringaTesto[11] = "Start with default browser...";
                    StringaTesto[12] = "Select ALL";
                    StringaTesto[13] = "Select ALL";
                    StringaTesto[14] = "Select NONE";
                    StringaTesto[15] = "Select NONE";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "MAC List";
                    StringaTesto[18] = "Success State";
                    StringaTesto[19] = "Timeout (msec):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolve Host Name";
                    StringaTesto[23] = "to";
                    StringaTesto[24] = "Scan-Range:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Select a Device!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Status";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Select ONLY not alredy connected";
                    StringaTesto[34] = "ONLY IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;

                case "ESP":

                    StringaTesto[0] = "Interfaz";
                    StringaTesto[1] = "Detalles:";
                    StringaTesto[2] = "Interfaz:";
                    StringaTesto[3] = "Escáner";
                    StringaTesto[4] = "Dirección IP Servidor";
                    StringaTesto[5] = "Configurar IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Nombre";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Modelo";
                    StringaTesto[11] = "Iniciar con el navegador predeterminado...";
                    StringaTesto[12] = "Seleccionar TODO";
                    StringaTesto[13] = "Seleccionar TODO";
                    StringaTesto[14] = "Deseleccionar TODO";
                    StringaTesto[15] = "Deseleccionar TODO";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "Lista MAC";
                    StringaTesto[18] = "Estado de éxito";
                    StringaTesto[19] = "Timeout (ms):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolver nombre Host";
                    StringaTesto[23] = "a";
                    StringaTesto[24] = "Buscar de:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "¡Seleccionar un dispositivo!";
                    StringaTesto[28] = "IP servidor";
                    StringaTesto[29] = "Estado";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Puerto";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Seleccionar SOLAMENTE no conectados";
                    StringaTesto[34] = "SOLAMENTE IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;
                case "FRA":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Détails:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "Adresse IP Serveur";
                    StringaTesto[5] = "Configurer IP";
                    StringaTesto[6] = "Hôte";
                    StringaTesto[7] = "Nom";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Modèle";
                    StringaTesto[11] = "Commencer avec le navigateur par défaut...";
                    StringaTesto[12] = "TOUT sélectionner";
                    StringaTesto[13] = "TOUT sélectionner";
                    StringaTesto[14] = "TOUT déselectionner";
                    StringaTesto[15] = "TOUT déselectionner";
                    StringaTesto[16] = "Hôtes:";
                    StringaTesto[17] = "Liste MAC";
                    StringaTesto[18] = "Etat de succès";
                    StringaTesto[19] = "Timeout (ms):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Résoudre nom Hôte";
                    StringaTesto[23] = "à";
                    StringaTesto[24] = "Chercher de:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Sélectionner un dispositif!";
                    StringaTesto[28] = "IP serveur";
                    StringaTesto[29] = "État";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Hôte N.:";
                    StringaTesto[33] = "Sélectionner SEULEMENT pas déjà connectés";
                    StringaTesto[34] = "SEULEMENT IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;

                case "JAP":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Details:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "IP Server Address";
                    StringaTesto[5] = "SET IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Name";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Model";
                    StringaTesto[11] = "Start with default browser...";
                    StringaTesto[12] = "Select ALL";
                    StringaTesto[13] = "Select ALL";
                    StringaTesto[14] = "Select NONE";
                    StringaTesto[15] = "Select NONE";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "MAC List";
                    StringaTesto[18] = "Success State";
                    StringaTesto[19] = "Timeout (msec):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolve Host Name";
                    StringaTesto[23] = "to";
                    StringaTesto[24] = "Scan-Range:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Select a Device!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Status";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Select ONLY not alredy connected";
                    StringaTesto[34] = "ONLY IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;
                case "POR":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Details:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "IP Server Address";
                    StringaTesto[5] = "SET IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Name";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Model";
                    StringaTesto[11] = "Start with default browser...";
                    StringaTesto[12] = "Select ALL";
                    StringaTesto[13] = "Select ALL";
                    StringaTesto[14] = "Select NONE";
                    StringaTesto[15] = "Select NONE";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "MAC List";
                    StringaTesto[18] = "Success State";
                    StringaTesto[19] = "Timeout (msec):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolve Host Name";
                    StringaTesto[23] = "to";
                    StringaTesto[24] = "Scan-Range:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Select a Device!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Status";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Select ONLY not alredy connected";
                    StringaTesto[34] = "ONLY IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;
                case "BRA":

                    StringaTesto[0] = "Interface";
                    StringaTesto[1] = "Details:";
                    StringaTesto[2] = "Interface:";
                    StringaTesto[3] = "Scanner";
                    StringaTesto[4] = "IP Server Address";
                    StringaTesto[5] = "SET IP";
                    StringaTesto[6] = "Host";
                    StringaTesto[7] = "Name";
                    StringaTesto[8] = "Mac";
                    StringaTesto[9] = "SN";
                    StringaTesto[10] = "Model";
                    StringaTesto[11] = "Start with default browser...";
                    StringaTesto[12] = "Select ALL";
                    StringaTesto[13] = "Select ALL";
                    StringaTesto[14] = "Select NONE";
                    StringaTesto[15] = "Select NONE";
                    StringaTesto[16] = "Hosts:";
                    StringaTesto[17] = "MAC List";
                    StringaTesto[18] = "Success State";
                    StringaTesto[19] = "Timeout (msec):";
                    StringaTesto[20] = "START SCAN";
                    StringaTesto[21] = "STOP SCAN";
                    StringaTesto[22] = "Resolve Host Name";
                    StringaTesto[23] = "to";
                    StringaTesto[24] = "Scan-Range:";
                    StringaTesto[25] = "IPScanner";
                    StringaTesto[26] = "VIEW";
                    StringaTesto[27] = "Select a Device!";
                    StringaTesto[28] = "IP server";
                    StringaTesto[29] = "Status";
                    StringaTesto[30] = "IP";
                    StringaTesto[31] = "Port";
                    StringaTesto[32] = "Host N.:";
                    StringaTesto[33] = "Select ONLY not alredy connected";
                    StringaTesto[34] = "ONLY IP Scanner";
                    StringaTesto[35] = "TCP Client Port";
                    StringaTesto[36] = "Options";
                    StringaTesto[37] = "Server Connection";
                    StringaTesto[38] = "CONNECT";
                    StringaTesto[39] = "DISCONNECT";

                    break;

            }
        }
        /// <summary>
        /// Base directory of the running application domain.
        /// </summary>
        public string GetAppDir()
        {
            return AppDomain.CurrentDomain.SetupInformation.ApplicationBase;
        }

        // costruttore
        // ##############################################

        public frmMain()
        {
            try
            {
                // The controls must exist before the rest of the constructor assigns their texts
                // and enabled states.
                InitializeComponent();

                fg_load = true;

                // Captures the current culture's separators into Variabili once, at start-up.
                Variabili.SeparatoreDecimale = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator;
                Variabili.SeparatoreOre = System.Globalization.DateTimeFormatInfo.CurrentInfo.TimeSeparator;
                Variabili.SeparatoreData = System.Globalization.DateTimeFormatInfo.CurrentInfo.DateSeparator;
                Variabili.SeparatoreElenco = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator;


                // Settings folder: the user's Personal (Documents) folder plus a subfolder named
                // by Variabili.NOME_DELTALOG. It is created if missing so the file writes below
                // succeed.
                Variabili.DirectoryIni = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + @"\" + Variabili.NOME_DELTALOG + @"\";

                if (!Directory.Exists(Variabili.DirectoryIni))
                {
                    Directory.CreateDirectory(Variabili.DirectoryIni);
                }

                if (File.Exists(Variabili.DirectoryIni + "listmac.txt"))
                {
                    string allmac = File.ReadAllText(Variabili.DirectoryIni + "listmac.txt");

                    // An existing MAC list that lacks either of these two prefixes is replaced
                    // wholesale by the default five-prefix list, one prefix per CR LF line; a list
                    // holding both is kept as it is, extra entries included.
                    if ((allmac.Contains("B4:3A:31") == false) || (allmac.Contains("4C:5B:B3") == false)) File.WriteAllText(Variabili.DirectoryIni + "listmac.txt", "00:03:94\r\n40:2C:F4\r\nFC:4D:D4\r\nB4:3A:31\r\n4C:5B:B3\r\n");
                }

                // Covers the case the block above skips: with no file yet, the list is created
                // with the same default content.
                if (!File.Exists(Variabili.DirectoryIni + "listmac.txt"))
                {
                    File.WriteAllText(Variabili.DirectoryIni + "listmac.txt", "00:03:94\r\n40:2C:F4\r\nFC:4D:D4\r\nB4:3A:31\r\n4C:5B:B3\r\n");
                }

                // Default client port file; LoadTcpClientPort reads it during Load.
                if (!File.Exists(Variabili.DirectoryIni + "tcpclientport.txt"))
                {
                    File.WriteAllText(Variabili.DirectoryIni + "tcpclientport.txt", "5100");
                }

                // Must run before the assignments below, which read StringaTesto by index.
                caricaLabel(Variabili.Language);


                tS_scan.Text = "";

                // Title is the application name, three spaces, entry 25 and the product version in
                // brackets.
                Text = Variabili.NOME_DELTALOG + "   " + StringaTesto[25] + " [" + ProductVersion + "]";

                tabInterface.Text = StringaTesto[0];
                lblInterfaceDetails.Text = StringaTesto[1];
                lblInterfaces.Text = StringaTesto[2];
                tabScanner.Text = StringaTesto[3];
                groupBox1.Text = StringaTesto[4];
                bt_IP_Connect.Text = StringaTesto[38];
                bt_IP_Disconnect.Text = StringaTesto[39];


                host.Text = StringaTesto[6];
                name.Text = StringaTesto[7];
                mac.Text = StringaTesto[8];
                sernum.Text = StringaTesto[9];
                model.Text = StringaTesto[10];
                ipserver.Text = StringaTesto[28];
                status.Text = StringaTesto[29];
                launchBrowserToolStripMenuItem.Text = StringaTesto[11];
                Tb_select_All_parameters.Text = StringaTesto[12];
                Tb_select_All_parameters.ToolTipText = StringaTesto[13];
                Tb_select_None_parameters.ToolTipText = StringaTesto[14];
                Tb_select_None_parameters.ToolTipText = StringaTesto[15];
                lblHosts.Text = StringaTesto[16];
                chkMacList.Text = StringaTesto[17];
                chkSuccessState.Text = StringaTesto[18];
                lblTimeout.Text = StringaTesto[19];
                cmdScan.Text = StringaTesto[20];
                cmdStop.Text = StringaTesto[21];
                chkGetName.Text = StringaTesto[22];
                label1.Text = StringaTesto[23];
                lblRange.Text = StringaTesto[24];
                bt_ViewMacList.Text = StringaTesto[26];
                Lb_IP.Text = StringaTesto[30];
                Lb_Port.Text = StringaTesto[31];
                toolStripLabel_counter.Text = StringaTesto[32];
                Tb_select_Diff_parameters.Text = StringaTesto[33];
                Tb_select_Diff_parameters.ToolTipText = StringaTesto[33];
                checkOnlyScanner.Text = StringaTesto[34];
                label_TCP_ClientPort.Text = StringaTesto[35];
                tabOptions.Text = StringaTesto[36];
                groupBox2.Text = StringaTesto[37];

                tS_scan.Text = "";

                // Fresh device info record; ParseData writes the serial and level into it from P1
                // replies, and richiestaInfo copies the serial into each row.
                Variabili.Info_AP = new Variabili.struct_info_AP();

                // Variabili.fg_en_ViewMac gates the filter, the list viewer, scan-only mode and the
                // client port setting.
                if (Variabili.fg_en_ViewMac)
                {
                    this.chkMacList.Enabled = true;
                    this.bt_ViewMacList.Enabled = true;
                    this.checkOnlyScanner.Enabled = true;
                    this.Nm_ipport_client.Enabled = true;
                    this.label_TCP_ClientPort.Enabled = true;
                }
                else
                {
                    this.chkMacList.Enabled = false;
                    this.bt_ViewMacList.Enabled = false;
                    this.checkOnlyScanner.Enabled = false;
                    this.Nm_ipport_client.Enabled = false;
                    this.label_TCP_ClientPort.Enabled = false;

                }


            }
            catch (Exception ex)
            {
                // Any failure during setup is shown in a dialog and the form still opens with
                // whatever was set before the exception.
                MessageHandler.ShowCustomErrorDialog(name?.ToString() + "->frmMain", ex);

            }

        }

        // form events
        // ##############################################

        private void frmMain_Load(object sender, EventArgs e)
        {

            // Already true from the constructor; set again so the value changes made while loading
            // do not save the port file.
            fg_load = true;

            try
            {
                _NetWork = new Network();

                // Order matters: the port and MAC list are read first, and FillInterfaces fills
                // the combo before LoadSettings tries to select the saved interface by name.
                LoadTcpClientPort();

                LoadFilterMac();
                FillInterfaces();
                LoadSettings();

                tB_ipaddr_server.Text = Variabili.IP_server_address;
                // NumericUpDown.Value throws for a value outside 1 to 65535, and Convert.ToInt32
                // for non-numeric text; either ends in the catch below, which then shows the error
                // dialog.
                Nm_ipport_server.Value = Convert.ToInt32(Variabili.IP_server_port);
            }
            catch (Exception pEx)
            {
                MessageHandler.ShowCustomErrorDialog(name?.ToString() + System.Reflection.MethodBase.GetCurrentMethod().Name, pEx);
            }

            // From here on, each change to Nm_ipport_client is saved at once.
            fg_load = false;
        }

        /// <summary>
        /// Reads the port text from its file, creating the file with 5100 when missing, and shows
        /// it in Nm_ipport_client. Non-numeric or out-of-range text throws here and is caught by
        /// frmMain_Load.
        /// </summary>
        private void LoadTcpClientPort()
        {
            if (File.Exists(Variabili.DirectoryIni + "tcpclientport.txt"))
            {
                tcpclientport = File.ReadAllText(Variabili.DirectoryIni + "tcpclientport.txt").Trim();

            }
            else
            {
                tcpclientport = "5100";
                File.WriteAllText(Variabili.DirectoryIni + "tcpclientport.txt", tcpclientport);
            }

            // Raises Nm_ipport_client_ValueChanged, which skips saving while fg_load is true.
            Nm_ipport_client.Value = Convert.ToDecimal(tcpclientport);
        }

        /// <summary>
        /// Writes the current port both to tcpclientport and to the file, so the next connection
        /// and the next start of the program use it.
        /// </summary>
        private void SaveTcpClentPort()
        {

            tcpclientport = Nm_ipport_client.Value.ToString();

            File.WriteAllText(Variabili.DirectoryIni + "tcpclientport.txt", tcpclientport);
        }

        /// <summary>
        /// Rebuilds _ListMac from listmac.txt. When the file is missing it writes a file holding
        /// only a carriage return, which yields an empty list on the next read.
        /// </summary>
        private void LoadFilterMac()
        {

            _ListMac = new List<string>();

            if (File.Exists(Variabili.DirectoryIni + "listmac.txt"))
            {
                string allmac = File.ReadAllText(Variabili.DirectoryIni + "listmac.txt");

                // Entries are split on CR only, so a file with a single line and no CR produces no
                // entries; with chkMacList checked such a list lets no host through.
                if (allmac.Contains("\r"))
                {
                    string[] mac_txt = allmac.Split('\r');

                    for (int n = 0; n < mac_txt.Length; n++)
                    {
                        // Trim removes the LF that follows each CR; for example
                        // "00:03:94\r\n40:2C:F4\r\n" splits into "00:03:94", "\n40:2C:F4" and
                        // "\n", giving two entries once trimmed and the empty one dropped.
                        mac_txt[n] = mac_txt[n].Trim();

                        if (mac_txt[n] != "")
                        {
                            // Lower-cased so the comparison with the lower-cased MAC in
                            // ExecutePing does not depend on letter case.
                            _ListMac.Add(mac_txt[n].ToLower().Trim());
                        }
                    }
                }
            }
            else
            {
                File.WriteAllText(Variabili.DirectoryIni + "listmac.txt", "\r");
            }

        }

        /// <summary>
        /// Lists only interfaces whose status is Up, registering each under its name with _NetWork
        /// so SetInterfaceDetails can look it up by the combo text.
        /// </summary>
        private void FillInterfaces()
        {

            _Inf = _NetWork.GetInterfaces();

            foreach (NetworkInterface tmpInf in _Inf)
            {
                if (tmpInf.OperationalStatus == OperationalStatus.Up)
                {
                    string ifName = tmpInf.Name;

                    cmbInterfaces.Items.Add(ifName);

                    _NetWork.AddInterface(ifName, tmpInf);
                }
            }


            // Selecting the first entry raises cmbInterfaces_SelectedIndexChanged, which fills the
            // details list and the scan range straight away.
            if (cmbInterfaces.Items.Count > 0) cmbInterfaces.SelectedIndex = 0;
        }

        /// <summary>
        /// Stores the chosen interface name and the ping timeout; runs from FormClosed, so the
        /// values are kept for the next start.
        /// </summary>
        private void SaveSettings()
        {

            try
            {

                if (cmbInterfaces.SelectedItem != null) Properties.Settings.Default.network_interface = cmbInterfaces.SelectedItem.ToString();
                Properties.Settings.Default.ping_timeout = (int)numTimeOut.Value;

                Properties.Settings.Default.Save();
            }
            catch (Exception pEx)
            {
                MessageHandler.ShowCustomErrorDialog(name?.ToString() + System.Reflection.MethodBase.GetCurrentMethod().Name, pEx);
            }
        }

        /// <summary>
        /// Restores the saved interface if it is still listed, and the ping timeout, using 200 when
        /// the saved value is zero or negative.
        /// </summary>
        public void LoadSettings()
        {
            try
            {
                if (cmbInterfaces.Items.Contains(Properties.Settings.Default.network_interface)) cmbInterfaces.SelectedItem = Properties.Settings.Default.network_interface;
                numTimeOut.Value = Properties.Settings.Default.ping_timeout > 0 ? Properties.Settings.Default.ping_timeout : 200;

                // With no interfaces listed, SelectedItem is null and the exception lands in the
                // catch below, leaving the details list and the range empty.
                SetInterfaceDetails(cmbInterfaces.SelectedItem.ToString());
            }
            catch (Exception pEx)
            {
                MessageHandler.ShowCustomErrorDialog(name?.ToString() + System.Reflection.MethodBase.GetCurrentMethod().Name, pEx);
            }
        }

        /// <summary>
        /// Settings are saved only once the form has closed.
        /// </summary>
        private void frmMain_FormClosed(object sender, FormClosedEventArgs e)
        {
            SaveSettings();
        }

        private void cmbInterfaces_SelectionChangeCommitted(object sender, EventArgs e)
        {                    
            if (cmbInterfaces.SelectedItem == null) return;
            
            SetInterfaceDetails(cmbInterfaces.SelectedItem.ToString());
            
        }

        /// <summary>
        /// Shows the details of the named interface and proposes its subnet as the scan range.
        /// _NetWork.Ip and _NetWork.Mask are read only after GetInterfaceDetails has run for this
        /// interface.
        /// </summary>
        private void SetInterfaceDetails(string pIf)
        {

            List<IPAddressInformation> ipInfo = new List<IPAddressInformation>();


            string[] ifCfg = _NetWork.GetInterfaceDetails((NetworkInterface)_NetWork.Interfaces[pIf], ref ipInfo);

            lstInterfaceDetails.Items.Clear();

            // A null result leaves the details list empty and the previous range in the text
            // boxes, since those are cleared only after this check.
            if (ifCfg == null) return;

            for (int i = 0; i < ifCfg.Length; i++)
            {
                lstInterfaceDetails.Items.Add(ifCfg[i]);
            }


            txtIpFrom.Clear();
            txtIpTo.Clear();

            // Without an address the range boxes stay empty; a scan then throws on parsing them
            // and ExecutePing shows the error.
            if (_NetWork.Ip == null) return;

            IPNetwork ipNetwork = IPNetwork.Parse(_NetWork.Ip.ToString(), _NetWork.Mask);

            txtIpFrom.Text = ipNetwork.FirstUsable.ToString();
            txtIpTo.Text = ipNetwork.LastUsable.ToString();
        }

        // scan & background thread
        // ##############################################

        private void cmdScan_Click(object sender, EventArgs e)
        {

            // Reloaded so edits made through the VIEW button take effect on this scan.
            LoadFilterMac();

            cmdScan.Enabled = false;
            cmdStop.Enabled = true;
            prgMain.Visible = true;

            bt_IP_Connect.Enabled = false;
            bt_IP_Disconnect.Enabled = false;

            tS_scan.Text = "";
            tS_scan.Visible = true;


            // Scanning runs on the worker thread; its completion handler decides whether device
            // info is read next.
            backgroundWorker1.RunWorkerAsync();
        }

        /// <summary>
        /// Runs uiUpdate on the UI thread: from another thread it uses a synchronous Invoke and
        /// returns. If Invoke throws, the exception is swallowed and the delegate runs on the
        /// calling thread instead. Nothing runs once the form is disposed or closing.
        /// </summary>
        private void UI(Action uiUpdate)
        {
            if (!this.IsDisposed && !thisClosing)
            {
                try
                {
                    if (this.InvokeRequired)
                    {
                        this.Invoke(
                            new MethodInvoker(() =>
                            {
                                uiUpdate.Invoke();
                            })
                            );

                        return;

                    }
                }
                catch (Exception)
                {
                }

                uiUpdate.Invoke();
            }
        }
        /// <summary>
        /// Pings each address from txtIpFrom to txtIpTo inclusive, adding a row for each host that
        /// replies and passes the MAC filter. Returns 0 when finished or stopped, and -1 after
        /// showing the error dialog.
        /// </summary>
        private int ExecutePing()
        {

            try
            {

                Application.DoEvents();

                IPAddress ipFrom = IPAddress.Parse(txtIpFrom.Text);
                IPAddress ipTo = IPAddress.Parse(txtIpTo.Text);

                IPAddress ipScan = null;
                string ipName = null;
                string macAdd = null;

                Int32[] fromArray = new Int32[4];
                Int32[] toArray = new Int32[4];

                // The four bytes are copied into ints so the multiplications by the long factors
                // below are done in long arithmetic.
                fromArray[0] = ipFrom.GetAddressBytes()[0];
                fromArray[1] = ipFrom.GetAddressBytes()[1];
                fromArray[2] = ipFrom.GetAddressBytes()[2];
                fromArray[3] = ipFrom.GetAddressBytes()[3];

                toArray[0] = ipTo.GetAddressBytes()[0];
                toArray[1] = ipTo.GetAddressBytes()[1];
                toArray[2] = ipTo.GetAddressBytes()[2];
                toArray[3] = ipTo.GetAddressBytes()[3];

                long mult24 = 16777216L;
                long mult16 = 65536L;
                long mult8 = 256L;

                long ipMax = ((toArray[0]) * mult24) + ((toArray[1]) * mult16) + ((toArray[2]) * (mult8)) + (toArray[3]);
                long ipMin = ((fromArray[0]) * mult24) + ((fromArray[1]) * mult16) + ((fromArray[2]) * (mult8)) + (fromArray[3]);

                UI(() =>
                {
                    lvwHosts.Items.Clear();

                    tS_scan.Text = "";

                    prgMain.Minimum = 0;
                    // Clears the previous results and sets one progress step per address: with the
                    // range above, 3232236030 - 3232235777 + 1 = 254 steps.
                    prgMain.Maximum = Convert.ToInt32(ipMax - ipMin + 1);
                });

                for (long i = ipMin; i <= ipMax; i++)
                {
                    // IPAddress.Parse reads a plain decimal number as a whole 32-bit address, so
                    // 3232235777 parses back to 192.168.1.1.
                    ipScan = IPAddress.Parse(i.ToString());

                    // Invoke is synchronous, so the lambda shows the ipScan of this pass before
                    // the variable changes.
                    UI(() =>
                    {
                        tS_scan.Text = ipScan.ToString();
                    });

                    // Timeout in milliseconds from the Options tab; hosts that do not answer
                    // within it are skipped.
                    PingReply reply = _NetWork.SendPing(ipScan, (int)numTimeOut.Value);

                    ipName = null;
                    macAdd = null;

                    bool fg_inmaclist = false;

                    if (reply.Status == IPStatus.Success)
                    {
                        ipName = ipScan.ToString();
                        // Only replying hosts get a MAC lookup; the text is lower-cased to compare
                        // with the lower-cased prefixes.
                        macAdd = Network.getMAC(ipScan);

                        macAdd = macAdd.ToLower();

                        // With the filter on, a host passes when its MAC text starts with any
                        // listed prefix; with it off, every replying host passes.
                        if (chkMacList.Checked)
                        {
                            fg_inmaclist = false;
                            for (int m1 = 0; m1 < _ListMac.Count; m1++)
                            {

                                if (macAdd.StartsWith(_ListMac[m1]))
                                {
                                    fg_inmaclist = true;
                                }
                            }
                        }
                        else fg_inmaclist = true;

                        if (fg_inmaclist)
                        {
                            // itm is declared inside the loop, so each UI call adds its own item.
                            ListViewItem itm = new ListViewItem();

                            itm.Text = ipScan.ToString();

                            itm.SubItems.Add(ipName);
                            itm.SubItems.Add(macAdd);

                            // Four empty sub-items fill the SN, Model, IP server and Status
                            // columns, so later code can write SubItems[3] to SubItems[6] without
                            // adding them.
                            itm.SubItems.Add("");
                            itm.SubItems.Add("");
                            itm.SubItems.Add("");
                            itm.SubItems.Add("");

                            UI(() =>
                            {
                                lvwHosts.Items.Add(itm);
                                lvwHosts.EnsureVisible(lvwHosts.Items.Count - 1);
                            });


                        }


                    }

                    UI(() =>
                    {
                        prgMain.Increment(1);

                        statusStrip1.Refresh();
                    });

                    Application.DoEvents();

                    // The stop flag is checked only after an address is finished, so Stop takes
                    // effect once the current ping returns.
                    if (_StopScan)
                    {
                        return 0;
                    }
                }

            }
            catch (Exception pEx)
            {
                MessageHandler.ShowCustomErrorDialog(name?.ToString() + System.Reflection.MethodBase.GetCurrentMethod().Name, pEx);

                return -1;
            }

            return 0;
        }

        private void cmdStop_Click(object sender, EventArgs e)
        {
            _StopScan = true;
        }

        // listview events
        // ##############################################

        private void lvwHosts_MouseDoubleClick(object sender, MouseEventArgs e)
        {
        }

        /// <summary>
        /// Opens the first column (the host address) of the selected row as an http URL with the
        /// system's default handler. With no selected row the index throws and the exception is
        /// ignored.
        /// </summary>
        private void launchBrowserToolStripMenuItem_Click(object sender, EventArgs e)
        {
            try
            {
                string hostAddress = lvwHosts.SelectedItems[0].SubItems[0].Text.Trim();
                Process.Start("http://" + hostAddress);
            }
            catch
            {
            }
        }

        /// <summary>
        /// Connect: for each checked row, logs in with PW, writes the server address and port with
        /// DGsWSERVER, then sets status 1 with DGsP. Runs on the UI thread and handles the hosts
        /// one after another, so the form is busy until every checked host has finished or timed
        /// out.
        /// </summary>
        private void ToolStripButton_SendIP_Click(object sender, EventArgs e)
        {


            bt_IP_Connect.Enabled = false;


            // Copied to Variabili now because setCMD_DGSWSERVER builds its command from Variabili.
            Variabili.IP_server_address = tB_ipaddr_server.Text; ;
            Variabili.IP_server_port = Nm_ipport_server.Value.ToString();

            if (lvwHosts.Items.Count > 0)
            {
                bool checked_check = false;
                for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                {
                    if (lvwHosts.Items[n_h].Checked)
                    {
                        checked_check = true;
                    }
                }

                // No checked row: show the "select a device" text and re-enable the button without
                // contacting any host.
                if (checked_check == false)
                {
                    MessageBox.Show(StringaTesto[27], Variabili.NOME_DELTALOG, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    tS_scan.Text = "";

                    bt_IP_Connect.Enabled = true;


                }
                else
                {

                    for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                    {

                        // Each row's colour is reset before its result: green after a completed
                        // sequence, orange when connecting or any step fails.
                        lvwHosts.Items[n_h].BackColor = Color.White;
                        if (lvwHosts.Items[n_h].Checked)
                        {
                            try
                            {

                                if (Connecting_TCP_Client(lvwHosts.Items[n_h].Text))
                                {

                                    // Resets all step states and GetIni_NET to 0, so the first
                                    // pass starts with the password step.
                                    init_var();

                                    // Lets Invio_comando_seriale send the first queued command;
                                    // after that only a parsed reply sets it again.
                                    fg_new_command = true;

                                    // Each pass advances the current step, sends the queue head if
                                    // allowed and polls the socket once, spinning without sleep
                                    // until a step leads to 3 or 4. Trace: PW queues its command
                                    // (state 1), it is sent, an ACK with field "2" moves the state
                                    // to 2, and the next pass sets GetIni_NET to 1; DGsWSERVER and
                                    // DGsP follow the same way, and DGsP's success sets GetIni_NET
                                    // to 3.
                                    while (GetIni_NET != -1)
                                    {
                                        switch (GetIni_NET)
                                        {
                                            case -1:
                                                break;
                                            case 0: //Comando password
                                                setCMD_PW();
                                                break;
                                            case 1: //Imposta server
                                                setCMD_DGSWSERVER();
                                                break;
                                            case 2: //Imposta stato
                                                setCMD_DGSP("1");
                                                break;
                                            case 3: //Connesso
                                                GetIni_NET = -1;
                                                // IP_server and IP_status were set by the DGsWSERVER
                                                // and DGsP steps when their ACKs arrived.
                                                lvwHosts.Items[n_h].SubItems[5].Text = IP_server;
                                                lvwHosts.Items[n_h].SubItems[6].Text = IP_status;
                                                lvwHosts.Items[n_h].BackColor = Color.LightGreen;
                                                lvwHosts.Refresh();

                                                break;
                                            case 4: //Errore comunicazione
                                                // Reached from a timeout or refusal in any of the
                                                // three steps.
                                                GetIni_NET = -1;
                                                lvwHosts.Items[n_h].BackColor = Color.Orange;
                                                lvwHosts.Refresh();
                                                break;
                                        }

                                        Invio_comando_seriale(lvwHosts.Items[n_h].Text);

                                        receiveData();

                                    }

                                    // Disposed after each host so the next Connecting_TCP_Client
                                    // starts with a new socket.
                                    sender_Sock.Dispose();

                                }
                                else
                                {
                                    lvwHosts.Items[n_h].BackColor = Color.Orange;
                                    lvwHosts.Refresh();
                                }

                            }
                            catch
                            {
                                lvwHosts.Items[n_h].BackColor = Color.Orange;
                                lvwHosts.Refresh();

                            }
                        }
                    }

                    tS_scan.Text = "";
                    bt_IP_Connect.Enabled = true;


                }
            }

        }

        /// <summary>
        /// Reads serial, model, server address and status from every listed host, checked or not,
        /// through P1, G0, GGsWSERVER and GGsP, and writes them into the row. The whole body is
        /// passed to UI, so although backgroundWorker2 calls it, the connections and the polling
        /// run on the UI thread through Invoke. Unlike Connect, a timeout or refusal does not
        /// abort: each step moves on, and the GGs steps clear IP_server or IP_status on timeout.
        /// </summary>
        private void richiestaInfo()
        {

            UI(() =>
            {
                if (lvwHosts.Items.Count > 0)
                {

                    for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                    {
                        try
                        {
                            if (Connecting_TCP_Client(lvwHosts.Items[n_h].Text))
                            {

                                init_var();

                                fg_new_command = true;

                                while (GetIni_NET != -1)
                                {
                                    switch (GetIni_NET)
                                    {
                                        case -1:
                                            break;
                                        case 0:
                                            getCMD_P1();
                                            break;
                                        case 1:
                                            getCMD_G0();
                                            break;
                                        case 2:
                                            getCMD_GGSWSERVER();
                                            break;
                                        case 3:
                                            getCMD_GGSP();
                                            break;
                                        case 4: //Info lette
                                            // Reached after the GGsP step; the serial comes from
                                            // Variabili.Info_AP, filled by the P1 reply.
                                            lvwHosts.Items[n_h].SubItems[3].Text = Variabili.Info_AP.InstrSN;
                                            lvwHosts.Items[n_h].SubItems[4].Text = ModelType;
                                            lvwHosts.Items[n_h].SubItems[5].Text = IP_server;
                                            lvwHosts.Items[n_h].SubItems[6].Text = IP_status;
                                            lvwHosts.Refresh();

                                            GetIni_NET = -1;
                                            break;
                                    }

                                    Invio_comando_seriale(lvwHosts.Items[n_h].Text);

                                    receiveData();

                                }

                                sender_Sock.Dispose();
                            }
                            else
                            {
                                lvwHosts.Items[n_h].BackColor = Color.Orange;
                                lvwHosts.Refresh();
                            }
                        }
                        catch
                        {
                            lvwHosts.Items[n_h].BackColor = Color.Orange;
                            lvwHosts.Refresh();

                        }
                    }

                }

                tS_scan.Text = "";

            });
        }

        #region COMANDI_TCP-CLIENT
        #region InvioDati-ConnessineTCP_Client

        /// <summary>
        /// Sends the oldest queued command only when fg_new_command allows it, then removes it from
        /// the queue; this keeps one command in flight per host.
        /// </summary>
        private void Invio_comando_seriale(string _ip)
        {
            if (fg_new_command)
            {
                if (ListBox_SerCmd.Items.Count > 0)
                {
                    string cmd = ListBox_SerCmd.Items[0].ToString();
                    // InviaDato returns true on every path, so the head is removed once handed to
                    // the socket, even when Send threw.
                    if (InviaDato(_ip, cmd))
                    {
                        if (ListBox_SerCmd.Items.Count > 0)
                        {
                            ListBox_SerCmd.Items.RemoveAt(0);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// Logs the command in the hidden ListBoxTx, appends CR as terminator and sends one byte
        /// per character. Example: "&lt;000&gt;P1" goes out as eight bytes, the last one 13.
        /// </summary>
        private bool InviaDato(string _ip, string commandotx)
        {
            ListBoxTx.Items.Add(commandotx);

            string strTx = commandotx + "\r";
            char[] chars = strTx.ToCharArray();
            byte[] mTx = new byte[strTx.Length];
            for (int i = 0; i < chars.Length; i++)
            {
                // Convert.ToByte throws OverflowException for a character above 255; that happens
                // outside the try, so the exception reaches the caller's catch and the row turns
                // orange.
                mTx[i] = Convert.ToByte(chars[i]);
            }


            try
            {
                sender_Sock.Send(mTx);

                // Shows the host and command in the status strip; Refresh repaints at once because
                // the calling loop keeps the UI thread busy.
                tS_scan.Visible = true;
                tS_scan.Text = _ip + ": " + commandotx;
                statusStrip1.Refresh();

            }
            catch
            {
            }

            // Blocks further sends until ParseData handles a reply.
            fg_new_command = false;

            return true;

        }

        /// <summary>
        /// Opens a TCP connection to ip_addr on the client port. Each setup step returns false on
        /// failure, which the callers show as an orange row.
        /// </summary>
        private bool Connecting_TCP_Client(string ip_addr)
        {

            #region Apertura-ConnesioneTCP_Client
            // Parse IP-Address & set Port
            // ############################################
            IPAddress ipAddress;
            try
            {
                ipAddress = IPAddress.Parse(ip_addr);
            }
            catch
            {
                return (false);
            }

            IPEndPoint localEndPoint;
            try
            {
                // Convert.ToInt32 throws for non-numeric port text, and IPEndPoint for a port
                // outside 0 to 65535; both return false.
                localEndPoint = new IPEndPoint(ipAddress, Convert.ToInt32(tcpclientport));
            }
            catch
            {
                return (false);
            }

            // Create Socket
            // ############################################
            try
            {
                sender_Sock = new Socket(ipAddress.AddressFamily, SocketType.Stream, ProtocolType.Tcp);
            }
            catch
            {
                return (false);
            }

            // Set permissions
            // ############################################
            SocketPermission sPermission;
            try
            {
                sPermission = new SocketPermission(NetworkAccess.Accept, TransportType.Tcp, "", SocketPermission.AllPorts);
            }
            catch
            {
                return (false);
            }

            // NoDelay false keeps Nagle's algorithm on, so short commands may be held briefly and
            // combined before sending.
            sender_Sock.NoDelay = false;
            // Applies only to blocking receives; receiveData reads only when data is already
            // waiting.
            sender_Sock.ReceiveTimeout = 10000;

            // Connect to server
            // ############################################
            try
            {
                // Blocks until the host accepts or the attempt fails; a refused or unreachable
                // port returns false.
                sender_Sock.Connect(localEndPoint);
            }
            catch
            {
                return (false);
            }

            #endregion

            #region Lettura_Ack
            // read & clear ans from server

            if (sender_Sock.Available > 0)
            {
                // Anything the device sends right after connecting is read and discarded, up to
                // 8192 bytes, and the receive buffer is cleared, so it is not parsed as a reply to
                // the first command. Data arriving after this check is kept.
                byte[] buffer = new byte[8192];
                sender_Sock.Receive(buffer);

                m_receiveBuffer = "";
            }

            #endregion

            return (true);
        }

        #endregion

        #region CommandiTcp_Client

        /// <summary>
        /// Puts the seven command states and the step counter back to 0 before each host; fg_CMD_PC
        /// is left as it is.
        /// </summary>
        private void init_var()
        {
            fg_CMD_PW = 0;
            fg_CMD_DGSWSERVER = 0;
            fg_CMD_DGSP = 0;
            fg_CMD_P1 = 0;
            fg_CMD_G0 = 0;
            fg_CMD_GGSWSERVER = 0;
            fg_CMD_GGSP = 0;

            GetIni_NET = 0;
        }

        /// <summary>
        /// Password step (retNET 1): case 0 queues the login command and starts the stopwatch, case
        /// 1 waits for ParseData or the timeout, case 2 advances to step 1, and case 3 sets
        /// GetIni_NET to 4 so the Connect and Disconnect loops abort. Case -1 only re-sets
        /// GetIni_NET to 1.
        /// </summary>
        private void setCMD_PW()
        {

            int retNET = 1;

            switch (fg_CMD_PW)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_PW = 1;

                    // The login command is addr_ap, PW, a semicolon and a fixed code.
                    string cmdtx = addr_ap + CMD_PW + ";" + @"9876";
                    //<000>PW;9876
                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_PW = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_PW = -1;
                    break;

                case 3: //Timeout
                    GetIni_NET = 4;
                    fg_CMD_PW = -1;
                    break;

            }

        }
        /// <summary>
        /// Ensures the hd35ap_s database and its ap_cfr21 table exist, using the connection values
        /// in Variabili. Returns false when a create statement fails; a failure to open the
        /// connection is not caught here and propagates to the caller.
        /// </summary>
        private bool creoDataBase_Instrument_cfr21_MySQL()
        {
            //per uso Locale Server_MySQL
            string connectionString = string.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text);
            MySqlConnection conn = new MySqlConnection(connectionString);
            conn.Open();

            try
            {
                //---------------------------------
                //Database
                //---------------------------------

                MySqlCommand createCmd = new MySqlCommand("create database if not exists hd35ap_s;", conn);
                createCmd.ExecuteNonQuery();
                createCmd = new MySqlCommand("use hd35ap_s;", conn);
                createCmd.ExecuteNonQuery();

            }
            catch
            {
                conn.Dispose();
                return false;
            }

            try
            {
                //---------------------------------
                //Table
                //---------------------------------

                string cmd_sql = "";
                // One row per registered device: registration date, model, MAC, serial and
                // password; the P1 lookup reads the password back by serial.
                cmd_sql += "create table if not exists hd35ap_s.ap_cfr21 (";
                cmd_sql += "date_reg datetime,";
                cmd_sql += "model text not null,";
                cmd_sql += "mac text not null,";
                cmd_sql += "serial text not null,";
                cmd_sql += "password text)";
                cmd_sql += ";";
                MySqlCommand createCmd = new MySqlCommand(cmd_sql, conn);
                createCmd.ExecuteNonQuery();
            }

            catch
            {
                conn.Dispose();
                return false;
            }

            conn.Dispose();

            return true;


        }
        /// <summary>
        /// Serial and level step (retNET 1, next G0). ParseData stores the serial and level and
        /// sets state 6 for level "0", 8 for level "1", and leaves 2 for any other level; states 2,
        /// 3 and 6 simply advance.
        /// </summary>
        private void getCMD_P1()
        {

            int retNET = 1;

            switch (fg_CMD_P1)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_P1 = 1;

                    string cmdtx = addr_ap + CMD_P1;

                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_P1 = 3;
                    }

                    break;

                case 6:

                    GetIni_NET = retNET;
                    fg_CMD_P1 = -1;

                    break;

                case 8:

                    // The lookup runs only when Variabili.fg_CFR21_part11 is set; otherwise the step
                    // ends as it does for level 0.
                    if (Variabili.fg_CFR21_part11)
                    {

                        if (fg_CMD_PC == -1)
                        {
                            fg_CMD_PC = 0;
                        }

                        // Looks up the device by serial through a parameter, storing the password
                        // column of the first match in Variabili.password_database_AP and setting
                        // fg_ap_registrato_cfr21; every branch ends the step with GetIni_NET 1.
                        DataTable tab1 = new DataTable();


                        if (creoDataBase_Instrument_cfr21_MySQL())
                        {
                            string connectionString = string.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", Variabili.Server_MySQL_Text, Variabili.Port_MySQL_Text, Variabili.UserId_MySQL_Text, Variabili.Password_MySQL_Text);
                            MySqlConnection conn = new MySqlConnection(connectionString);
                            conn.Open();

                            try
                            {
                                MySqlCommand selectCmd = new MySqlCommand("select * from hd35ap_s.ap_cfr21 where serial = @serial;", conn);
                                selectCmd.Parameters.AddWithValue("@serial", Variabili.Info_AP.InstrSN);
                                MySqlDataAdapter cmd_sql2 = new MySqlDataAdapter(selectCmd);
                                MySqlCommandBuilder cmdb2 = new MySqlCommandBuilder(cmd_sql2);
                                cmd_sql2.Fill(tab1);
                            }
                            catch
                            {
                                conn.Dispose();
                                GetIni_NET = retNET;
                                fg_CMD_P1 = -1;
                            }

                            conn.Dispose();
                            GetIni_NET = retNET;
                            fg_CMD_P1 = -1;

                            // When the select failed, tab1 is still empty, so the device is
                            // recorded as not registered with an empty password.
                            Variabili.password_database_AP = "";

                            if (tab1.Rows.Count > 0)
                            {
                                Variabili.password_database_AP = tab1.Rows[0]["password"].ToString();
                                Variabili.fg_ap_registrato_cfr21 = true;
                            }
                            else
                            {
                                Variabili.fg_ap_registrato_cfr21 = false;
                            }


                        }
                        else
                        {
                            GetIni_NET = retNET;
                            fg_CMD_P1 = -1;
                        }

                    }
                    else
                    {
                        GetIni_NET = retNET;
                        fg_CMD_P1 = -1;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_P1 = -1;
                    break;


                case 3: //Timeout
                    GetIni_NET = retNET;
                    fg_CMD_P1 = -1;
                    break;

            }

        }

        /// <summary>
        /// Model step (retNET 2, next GGsWSERVER); the ACK handler in ParseData stores field 3 as
        /// ModelType. A timeout or refusal moves on with ModelType unchanged.
        /// </summary>
        private void getCMD_G0()
        {

            int retNET = 2;

            switch (fg_CMD_G0)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_G0 = 1;

                    string cmdtx = addr_ap + CMD_G0;

                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_G0 = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_G0 = -1;
                    break;

                case 3: //Timeout
                    GetIni_NET = retNET;
                    fg_CMD_G0 = -1;
                    break;

            }

        }

        /// <summary>
        /// Server address step (retNET 3, next GGsP); the ACK stores field 3 in IP_server, and a
        /// timeout or refusal clears it so the row shows an empty IP server column.
        /// </summary>
        private void getCMD_GGSWSERVER()
        {

            int retNET = 3;

            switch (fg_CMD_GGSWSERVER)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_GGSWSERVER = 1;

                    string cmdtx = addr_ap + CMD_GGSWSERVER;

                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_GGSWSERVER = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_GGSWSERVER = -1;
                    break;

                case 3: //Timeout
                    GetIni_NET = retNET;
                    IP_server = "";
                    fg_CMD_GGSWSERVER = -1;
                    break;

            }

        }

        /// <summary>
        /// Status step (retNET 4, which tells richiestaInfo to fill the row); the ACK stores field
        /// 3 in IP_status, and a timeout or refusal clears it.
        /// </summary>
        private void getCMD_GGSP()
        {

            int retNET = 4;

            switch (fg_CMD_GGSP)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_GGSP = 1;

                    string cmdtx = addr_ap + CMD_GGSP;

                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_GGSP = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_GGSP = -1;
                    break;

                case 3: //Timeout
                    GetIni_NET = retNET;
                    IP_status = "";
                    fg_CMD_GGSP = -1;
                    break;

            }

        }

        /// <summary>
        /// Server write step (retNET 2, next DGsP): sends the address and port joined by ';'. On
        /// ACK it copies the written address into IP_server; on timeout or refusal it sets
        /// GetIni_NET to 4 and the Connect loop aborts. Example: address A and port 5000 go out as
        /// "&lt;000&gt;DGsWSERVER;A;5000".
        /// </summary>
        private void setCMD_DGSWSERVER()
        {

            int retNET = 2;

            switch (fg_CMD_DGSWSERVER)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_DGSWSERVER = 1;

                    string cmdtx = addr_ap + CMD_DGSWSERVER + @";" + Variabili.IP_server_address + @";" + Variabili.IP_server_port;

                    ListBox_SerCmd.Items.Add(cmdtx);

                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_DGSWSERVER = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_DGSWSERVER = -1;
                    IP_server = Variabili.IP_server_address;
                    break;

                case 3: //Timeout
                    GetIni_NET = 4;
                    fg_CMD_DGSWSERVER = -1;
                    break;

            }

        }

        /// <summary>
        /// Status write step (retNET 3, the last step of both Connect and Disconnect): Connect
        /// passes "1", Disconnect "0". The rate field is fixed at -1, so Connect sends
        /// "&lt;000&gt;DGsP;1;-1". On ACK IP_status takes the written value; a timeout or refusal
        /// gives GetIni_NET 4.
        /// </summary>
        private void setCMD_DGSP(string status)
        {

            int retNET = 3;

            switch (fg_CMD_DGSP)
            {
                case -1: //Comando non valido
                    GetIni_NET = retNET;
                    break;

                case 0:

                    fg_CMD_DGSP = 1;

                    Variabili.IP_server_status = status;

                    Variabili.IP_server_rate = "-1";

                    String command_TCPCLient = String.Format("{0}{1};{2};{3}", addr_ap, CMD_DGSP, Variabili.IP_server_status, Variabili.IP_server_rate);

                    ListBox_SerCmd.Items.Add(command_TCPCLient);


                    stopwatch = new Stopwatch();
                    stopwatch.Start();

                    break;

                case 1:

                    if (stopwatch.Elapsed.TotalSeconds > TIMEOUT)
                    {
                        stopwatch.Stop();
                        fg_CMD_DGSP = 3;
                    }

                    break;

                case 2:
                    GetIni_NET = retNET;
                    fg_CMD_DGSP = -1;
                    IP_status = Variabili.IP_server_status;
                    break;

                case 3: //Timeout
                    GetIni_NET = 4;
                    fg_CMD_DGSP = -1;
                    break;

            }

        }

        #endregion

        #region receiveData

        /// <summary>
        /// Polls instead of blocking: Receive is called only when bytes are already waiting, so
        /// each loop pass returns at once when nothing has arrived. Chunks are appended to
        /// m_receiveBuffer and parsed only once the text ends with a line feed. For example
        /// "&lt;000&gt;0;GGsP;&amp;;" followed later by "1\r\n" is parsed as one line with buf[3] =
        /// "1".
        /// </summary>
        private void receiveData()
        {

            try
            {

                if (sender_Sock.Available > 0)
                {
                    byte[] buffer = new byte[8192];
                    int size = sender_Sock.Receive(buffer);

                    if (size > 0)
                    {
                        // Encoding.ASCII decodes bytes above 127 as '?'.
                        String TcpAscii = Encoding.ASCII.GetString(buffer, 0, size);

                        m_receiveBuffer += TcpAscii;

                        // A chunk that does not end with LF stays buffered and is parsed together
                        // with the next chunk; socket errors are swallowed below, so the calling
                        // loop keeps polling until the step times out.
                        if (m_receiveBuffer.EndsWith("\n")) ElaboraDato();
                    }

                }
            }
            catch (Exception)
            {


            }

        }

        /// <summary>
        /// Parses the whole buffered text, then empties the buffer even if parsing threw, so a bad
        /// line does not stay in front of later replies.
        /// </summary>
        private void ElaboraDato()
        {
            try
            {
                ParseData(m_receiveBuffer);
            }
            catch { }

            m_receiveBuffer = "";

        }

        /// <summary>
        /// Splits the text into CR-terminated lines and applies each valid reply to the waiting
        /// command's state. A line must have at least five characters, start with '&lt;', have
        /// '&gt;' at index 4 and carry a number from 0 to 255 in between; other lines are skipped.
        /// For example "&lt;000&gt;0;G0;&amp;;X" splits into "&lt;000&gt;0", "G0", "&amp;", "X":
        /// sync 0, command G0, ACK, model X.
        /// </summary>
        private void ParseData(String dato)
        {
            string strNoConv = "";

            if (dato == "") return;
            string[] buf;
            string[] sTmpLin = dato.Split('\r');

            for (int l = 0; l < sTmpLin.Length; l++)
            {
                sTmpLin[l] = sTmpLin[l].Trim();
                strNoConv = sTmpLin[l];
                // Trim also drops the LF left at the start of each line after splitting on CR.
                if (strNoConv.Length < 5) continue;

                string sAddr;

                int nAddr;

                //Il primo carattere deve essere < e il quinto >
                if (strNoConv.Substring(0, 1) != "<") continue;
                if (strNoConv.Substring(4, 1) != ">") continue;

                //Conversione da stringa a numero dei primi 3 carateri
                try
                {
                    sAddr = strNoConv.Substring(1, 3);
                    // Convert.ToInt16 throws on non-digits such as "<abc>", and the catch skips
                    // that line.
                    nAddr = Convert.ToInt16(sAddr);
                    //Verifica che l,indirizzo compreso tra 0-255 decimale
                    if (nAddr < 0 || nAddr > 255) continue;
                }
                catch
                {
                    continue;
                }


                buf = strNoConv.Split(';');

                // The sync field is the text after '>' in the first field; only "0" is handled and
                // any other value ignores the line.
                string ans_sinc = buf[0].Split('>')[1];

                switch (ans_sinc.Trim())
                {
                    case ANS_SINC_0:

                        // A line with fewer than three fields throws here, which ends parsing of
                        // this buffer in ElaboraDato.
                        string ans_com = buf[1].Trim();
                        string ans_mode = buf[2].Trim();
                        switch (ans_mode)
                        {
                            // A refusal marks a waiting command as 3, which its step method treats
                            // like a timeout. Every matched reply re-enables sending, even when
                            // its command is not waiting.
                            case ANS_NAK:
                                switch (ans_com)
                                {

                                    case CMD_PW:
                                        if (fg_CMD_PW == 1) fg_CMD_PW = 3;
                                        fg_new_command = true;
                                        break;

                                    case CMD_DGSWSERVER:
                                        if (fg_CMD_DGSWSERVER == 1) fg_CMD_DGSWSERVER = 3;
                                        fg_new_command = true;
                                        break;

                                    case CMD_DGSP:
                                        if (fg_CMD_DGSP == 1) fg_CMD_DGSP = 3;
                                        fg_new_command = true;
                                        break;

                                    case CMD_P1:
                                        if (fg_CMD_P1 == 1) fg_CMD_P1 = 3;
                                        fg_new_command = true;
                                        break;
                                    case CMD_G0:
                                        if (fg_CMD_G0 == 1) fg_CMD_G0 = 3;
                                        fg_new_command = true;
                                        break;
                                    case CMD_GGSP:
                                        if (fg_CMD_GGSP == 1) fg_CMD_GGSP = 3;
                                        fg_new_command = true;
                                        break;
                                    case CMD_GGSWSERVER:
                                        if (fg_CMD_GGSWSERVER == 1) fg_CMD_GGSWSERVER = 3;
                                        fg_new_command = true;
                                        break;
                                }
                                break;
                            case ANS_ACK:
                                switch (ans_com)
                                {
                                    case CMD_PW:
                                        // PW counts as accepted only when the fourth field is "2";
                                        // any other value is treated as refused.
                                        if (buf[3].Trim() == @"2")
                                        {
                                            if (fg_CMD_PW == 1) fg_CMD_PW = 2;
                                        }
                                        else
                                        {
                                            if (fg_CMD_PW == 1) fg_CMD_PW = 3;
                                        }
                                        fg_new_command = true;
                                        break;

                                    case CMD_DGSWSERVER:
                                        if (fg_CMD_DGSWSERVER == 1) fg_CMD_DGSWSERVER = 2;
                                        fg_new_command = true;
                                        break;

                                    case CMD_DGSP:
                                        if (fg_CMD_DGSP == 1) fg_CMD_DGSP = 2;
                                        fg_new_command = true;
                                        break;

                                    // The P1 ACK needs at least twelve fields: field 5 is the
                                    // serial and field 11 the level.
                                    case CMD_P1:
                                        if (fg_CMD_P1 == 1)
                                        {
                                            fg_CMD_P1 = 2;

                                            Variabili.Info_AP.InstrSN = buf[5];

                                            // The level overrides the state set above: "0" gives
                                            // 6, "1" gives 8 so getCMD_P1 runs the database
                                            // lookup, and anything else stays 2.
                                            Variabili.Info_AP.Level = buf[11];
                                            switch (Variabili.Info_AP.Level)
                                            {
                                                case "0":
                                                    fg_CMD_P1 = 6;
                                                    break;
                                                case "1":
                                                    fg_CMD_P1 = 8;
                                                    break;
                                            }

                                        }

                                        fg_new_command = true;
                                        break;
                                    case CMD_G0:
                                        if (fg_CMD_G0 == 1)
                                        {
                                            fg_CMD_G0 = 2;
                                            ModelType = buf[3];
                                        }
                                        fg_new_command = true;
                                        break;
                                    case CMD_GGSP:
                                        if (fg_CMD_GGSP == 1)
                                        {
                                            fg_CMD_GGSP = 2;
                                            IP_status = buf[3];
                                        }
                                        fg_new_command = true;
                                        break;
                                    case CMD_GGSWSERVER:
                                        if (fg_CMD_GGSWSERVER == 1)
                                        {
                                            fg_CMD_GGSWSERVER = 2;
                                            IP_server = buf[3];
                                        }
                                        fg_new_command = true;
                                        break;
                                }
                                break;
                        }
                        break;

                }
            }
        }

        #endregion

        #endregion


        /// <summary>
        /// Any exception leaving ExecutePing is swallowed here; errors inside it are already shown
        /// by its own catch.
        /// </summary>
        private void backgroundWorker1_DoWork(object sender, DoWorkEventArgs e)
        {
            try
            {

                ExecutePing();

            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Checked by UI so worker updates stop touching controls while the form closes.
        /// </summary>
        private void frmMain_FormClosing(object sender, FormClosingEventArgs e)
        {
            thisClosing = true;
        }

        /// <summary>
        /// Opens listmac.txt with the program associated with .txt files; edits take effect on the
        /// next scan because cmdScan_Click reloads the list.
        /// </summary>
        private void bt_ViewMacList_Click(object sender, EventArgs e)
        {
            string file = Variabili.DirectoryIni + "listmac.txt";

            System.Diagnostics.Process p1 = new System.Diagnostics.Process();

            p1.StartInfo.FileName = file;
            p1.StartInfo.Arguments = "";

            p1.Start();

        }

        /// <summary>
        /// Wired to the combo; runs whenever the selection changes, whether set by FillInterfaces,
        /// by LoadSettings or by the user.
        /// </summary>
        private void cmbInterfaces_SelectedIndexChanged(object sender, EventArgs e)
        {
            SetInterfaceDetails(cmbInterfaces.SelectedItem.ToString());
        }

        /// <summary>
        /// Runs on the UI thread after the ping scan. In scan-only mode it resets the controls and
        /// shows the host count; otherwise it leaves them disabled and starts backgroundWorker2 to
        /// read device info, whose completion does the reset.
        /// </summary>
        private void backgroundWorker1_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {

            if (checkOnlyScanner.Checked)
            {
                _StopScan = false;
                prgMain.Value = 0;
                prgMain.Visible = false;
                cmdScan.Enabled = true;
                cmdStop.Enabled = false;
                tS_scan.Text = "";
                bt_IP_Connect.Enabled = true;
                bt_IP_Disconnect.Enabled = true;

                toolStripLabel_counter.Text = StringaTesto[32]; //"Host N.:";
                toolStripLabel_counter.Text += lvwHosts.Items.Count.ToString();

            }
            else
            {
                backgroundWorker2.RunWorkerAsync();
            }

        }


        private void backgroundWorker2_DoWork(object sender, DoWorkEventArgs e)
        {

            richiestaInfo();

        }

        /// <summary>
        /// Final reset after the info pass: clears the stop flag, hides the progress bar,
        /// re-enables the buttons, pre-checks rows and shows the host count, for example "Host
        /// N.:5" for five rows in English.
        /// </summary>
        private void backgroundWorker2_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            _StopScan = false;
            prgMain.Value = 0;
            prgMain.Visible = false;
            cmdScan.Enabled = true;
            cmdStop.Enabled = false;
            tS_scan.Text = "";
            bt_IP_Connect.Enabled = true;
            bt_IP_Disconnect.Enabled = true;

            selectOnlyNotAlredyConnected();

            toolStripLabel_counter.Text = StringaTesto[32]; //"Host N.:";
            toolStripLabel_counter.Text += lvwHosts.Items.Count.ToString();

        }

        /// <summary>
        /// Checks every row so Connect or Disconnect then applies to all listed hosts; the None
        /// handler below unchecks every row.
        /// </summary>
        private void Tb_select_All_parameters_Click(object sender, EventArgs e)
        {
            if (lvwHosts.Items.Count > 0)
            {
                for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                {
                    lvwHosts.Items[n_h].Checked = true;
                }
            }
        }

        private void Tb_select_None_parameters_Click(object sender, EventArgs e)
        {
            if (lvwHosts.Items.Count > 0)
            {
                for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                {
                    lvwHosts.Items[n_h].Checked = false;
                }
            }
        }

        /// <summary>
        /// Unchecks every row, then checks those that point at another server, and those that point
        /// at the server typed in tB_ipaddr_server but whose status is not "1". Rows with an empty
        /// IP server column stay unchecked. Example with typed server A: a row with server B is
        /// checked, A with status 0 is checked, A with status 1 is not, and an empty server is not.
        /// </summary>
        private void selectOnlyNotAlredyConnected()
        {
            if (lvwHosts.Items.Count > 0)
            {
                for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                {
                    lvwHosts.Items[n_h].Checked = false;

                    if (lvwHosts.Items[n_h].SubItems[5].Text.Trim() != tB_ipaddr_server.Text.Trim()) // ipserver
                    {
                        if (lvwHosts.Items[n_h].SubItems[5].Text.Trim() != "")
                        {
                            lvwHosts.Items[n_h].Checked = true;

                        }
                    }
                    else
                    {
                        if (lvwHosts.Items[n_h].SubItems[6].Text.Trim() != "1") //state
                        {
                            if (lvwHosts.Items[n_h].SubItems[5].Text.Trim() != "")
                            {
                                lvwHosts.Items[n_h].Checked = true;

                            }
                        }

                    }



                }
            }

        }
        /// <summary>
        /// Same pre-selection as after an info pass, using the current text of tB_ipaddr_server.
        /// </summary>
        private void Tb_select_Diff_parameters_Click(object sender, EventArgs e)
        {


            selectOnlyNotAlredyConnected();
        }

        private void checkOnlyScanner_CheckedChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Saves the port only after loading has finished; during Load the value comes from the
        /// file itself.
        /// </summary>
        private void Nm_ipport_client_ValueChanged(object sender, EventArgs e)
        {
            if (fg_load)
            {

            }
            else
                SaveTcpClentPort();

        }

        /// <summary>
        /// Disconnect: the same per-host loop as Connect, but after the password step it skips the
        /// server write and sends DGsP with status 0. Green means the status was written; orange
        /// means connecting or a step failed.
        /// </summary>
        private void bt_IP_Disconnect_Click(object sender, EventArgs e)
        {


            bt_IP_Disconnect.Enabled = false;


            Variabili.IP_server_address = tB_ipaddr_server.Text; ;
            Variabili.IP_server_port = Nm_ipport_server.Value.ToString();

            if (lvwHosts.Items.Count > 0)
            {
                bool checked_check = false;
                for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                {
                    if (lvwHosts.Items[n_h].Checked)
                    {
                        checked_check = true;
                    }
                }

                if (checked_check == false)
                {
                    MessageBox.Show(StringaTesto[27], Variabili.NOME_DELTALOG, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    tS_scan.Text = "";

                    bt_IP_Disconnect.Enabled = true;


                }
                else
                {

                    for (int n_h = 0; n_h < lvwHosts.Items.Count; n_h++)
                    {

                        lvwHosts.Items[n_h].BackColor = Color.White;
                        if (lvwHosts.Items[n_h].Checked)
                        {
                            try
                            {

                                if (Connecting_TCP_Client(lvwHosts.Items[n_h].Text))
                                {

                                    init_var();

                                    fg_new_command = true;

                                    while (GetIni_NET != -1)
                                    {
                                        switch (GetIni_NET)
                                        {
                                            case -1:
                                                break;
                                            case 0: //Comando password
                                                setCMD_PW();
                                                break;
                                            // Step 1 jumps straight to step 2, so no server
                                            // address is written during a disconnect.
                                            case 1:
                                                GetIni_NET = 2;
                                                break;
                                            case 2: //Imposta stato
                                                setCMD_DGSP("0");
                                                break;
                                            case 3: //Disconnesso
                                                GetIni_NET = -1;
                                                lvwHosts.Items[n_h].SubItems[5].Text = IP_server;
                                                lvwHosts.Items[n_h].SubItems[6].Text = IP_status;
                                                lvwHosts.Items[n_h].BackColor = Color.LightGreen;
                                                lvwHosts.Refresh();

                                                break;
                                            case 4: //Errore comunicazione
                                                GetIni_NET = -1;
                                                lvwHosts.Items[n_h].BackColor = Color.Orange;
                                                lvwHosts.Refresh();
                                                break;
                                        }

                                        Invio_comando_seriale(lvwHosts.Items[n_h].Text);

                                        receiveData();

                                    }

                                    // Disposed per host, as in Connect, so each checked row gets a
                                    // new connection.
                                    sender_Sock.Dispose();

                                }
                                else
                                {
                                    lvwHosts.Items[n_h].BackColor = Color.Orange;
                                    lvwHosts.Refresh();
                                }

                            }
                            catch
                            {
                                lvwHosts.Items[n_h].BackColor = Color.Orange;
                                lvwHosts.Refresh();

                            }
                        }
                    }

                    tS_scan.Text = "";
                    bt_IP_Disconnect.Enabled = true;


                }
            }
        }
    }
}
