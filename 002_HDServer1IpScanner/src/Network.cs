using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.NetworkInformation;
using System.Net.Sockets;
using System.Runtime.InteropServices;

namespace HDServer1.IpScanner
{
    /// <summary>
    /// The network interfaces of this computer, the details of one of them (its IPv4 address and
    /// mask), ping, and the hardware address of a host on the local network.
    /// </summary>
    public class Network
    {
        public Hashtable Interfaces { get; } = new Hashtable();
        public IPAddress Ip { get; private set; }
        public string Mask { get; private set; }

        [DllImport("iphlpapi.dll", ExactSpelling = true)]
        static extern int SendARP(int destIp, int srcIp, byte[] mac, ref int macLen);

        public NetworkInterface[] GetInterfaces()
        {
            return NetworkInterface.GetAllNetworkInterfaces();
        }

        public void AddInterface(string name, NetworkInterface nic)
        {
            Interfaces[name] = nic;
        }

        /// <summary>
        /// Lines describing the interface (null if there is none); Ip and Mask become those of its
        /// first IPv4 address, or null.
        /// </summary>
        public string[] GetInterfaceDetails(NetworkInterface nic, ref List<IPAddressInformation> ipInfo)
        {
            Ip = null;
            Mask = null;
            if (nic == null) return null;
            List<string> lines = new List<string> { "Name: " + nic.Name, "Description: " + nic.Description, "Type: " + nic.NetworkInterfaceType, "Status: " + nic.OperationalStatus, "MAC: " + string.Join(":", nic.GetPhysicalAddress().GetAddressBytes().Select(b => b.ToString("X2"))) };
            IPInterfaceProperties props = nic.GetIPProperties();
            foreach (UnicastIPAddressInformation ua in props.UnicastAddresses)
            {
                ipInfo.Add(ua);
                if (ua.Address.AddressFamily != AddressFamily.InterNetwork) { lines.Add("IP: " + ua.Address); continue; }
                lines.Add("IP: " + ua.Address + " / " + ua.IPv4Mask);
                if (Ip == null) { Ip = ua.Address; Mask = ua.IPv4Mask.ToString(); }
            }
            foreach (GatewayIPAddressInformation gw in props.GatewayAddresses) lines.Add("Gateway: " + gw.Address);
            return lines.ToArray();
        }

        public PingReply SendPing(IPAddress ip, int timeout)
        {
            using (Ping ping = new Ping()) return ping.Send(ip, timeout);
        }

        /// <summary>
        /// The hardware address of ip as "AA:BB:CC:DD:EE:FF" (ARP on Windows, /proc/net/arp
        /// elsewhere); all zeros when it is not known.
        /// </summary>
        public static string getMAC(IPAddress ip)
        {
            byte[] mac = new byte[6];
            int len = mac.Length;
            if (Environment.OSVersion.Platform == PlatformID.Win32NT)
                SendARP(BitConverter.ToInt32(ip.GetAddressBytes(), 0), 0, mac, ref len);
            else if (File.Exists("/proc/net/arp"))
            {
                string[] row = File.ReadAllLines("/proc/net/arp").Select(l => l.Split((char[])null, StringSplitOptions.RemoveEmptyEntries)).FirstOrDefault(f => f.Length > 3 && f[0] == ip.ToString());
                if (row != null) return row[3].ToUpper();
            }
            return string.Join(":", mac.Select(b => b.ToString("X2")));
        }
    }
}
