using System;
using System.Net;
using System.Net.Sockets;

namespace SysaTec.WOL
{
    /// <summary>
    /// Wake-on-LAN for one network adapter: the magic packet (six bytes FF, then the adapter's MAC
    /// sixteen times) goes by UDP to port 9 of the broadcast address of the adapter's subnet.
    /// The fields are set before wakeIt runs on its own thread.
    /// </summary>
    public class clsWOL
    {
        public string macAddress;
        public string Target_IP_Address;
        public string Target_IP_Subnet_Address;

        private const int WOL_Port = 9;

        /// <summary>
        /// The MAC may be written with ':', '-', '.' or no separators. The broadcast address keeps
        /// the network part of the IP and sets every host bit: 10.1.1.4 with 255.255.255.0 gives
        /// 10.1.1.255. Nothing is sent when the inventory gave no MAC, IP or subnet, since the
        /// thread has no way to report an error.
        /// </summary>
        public void wakeIt()
        {
            try
            {
                string Hex = "";
                foreach (char Ch in macAddress)
                {
                    if (Uri.IsHexDigit(Ch))
                    {
                        Hex += Ch;
                    }
                }

                var Packet = new byte[6 + 16 * 6];
                for (int I = 0; I < 6; I++)
                {
                    Packet[I] = 0xFF;
                }

                for (int I = 6; I < Packet.Length; I++)
                {
                    Packet[I] = Convert.ToByte(Hex.Substring((I - 6) % 6 * 2, 2), 16);
                }

                byte[] Address = IPAddress.Parse(Target_IP_Address).GetAddressBytes();
                byte[] Mask = IPAddress.Parse(Target_IP_Subnet_Address).GetAddressBytes();
                for (int I = 0; I < Address.Length; I++)
                {
                    Address[I] = (byte)(Address[I] | ~Mask[I]);
                }

                using (var Client = new UdpClient())
                {
                    Client.EnableBroadcast = true;
                    Client.Send(Packet, Packet.Length, new IPEndPoint(new IPAddress(Address), WOL_Port));
                }
            }
            catch (Exception ex)
            {
            }
        }
    }
}
