// Stands in for the Windows service control manager, as the startup manager (047) asks it through
// System.ServiceProcess.ServiceController whether the SQL Server service runs. These machines have
// no service manager (Mono's ServiceController is not implemented on Linux), so a service named
// MSSQL$<INSTANCE> is Running while a SQL Server on this machine answers the instance lookup
// (SQL Browser request 0x04 + instance name on UDP 1434, as the SQL Server stand-in answers it) for
// that instance, and Stopped when none does. Any other service is Stopped.
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace System.ServiceProcess
{
    public enum ServiceControllerStatus
    {
        Stopped = 1,
        Running = 4
    }

    public class ServiceController
    {
        private const string SqlServicePrefix = "MSSQL$";
        private readonly string serviceName;
        private ServiceControllerStatus? status;

        public ServiceController(string name)
        {
            serviceName = name;
        }

        /// <summary>The status read at the first call or the last Refresh.</summary>
        public ServiceControllerStatus Status
        {
            get
            {
                if (status == null) Refresh();
                return status.Value;
            }
        }

        public void Refresh()
        {
            status = InstanceAnswers() ? ServiceControllerStatus.Running : ServiceControllerStatus.Stopped;
        }

        private bool InstanceAnswers()
        {
            if (!serviceName.StartsWith(SqlServicePrefix, StringComparison.OrdinalIgnoreCase)) return false;
            string instance = serviceName.Substring(SqlServicePrefix.Length);
            using (var udp = new UdpClient())
            {
                udp.Client.ReceiveTimeout = 1000;
                byte[] request = new byte[1 + instance.Length];
                request[0] = 0x04;
                Encoding.ASCII.GetBytes(instance, 0, instance.Length, request, 1);
                try
                {
                    udp.Connect(IPAddress.Loopback, 1434);
                    udp.Send(request, request.Length);
                    IPEndPoint from = null;
                    byte[] reply = udp.Receive(ref from);
                    // 0x05, the text's length (2 bytes), then "ServerName;...;InstanceName;NAME;...;;" per instance.
                    if (reply.Length < 3 || reply[0] != 0x05) return false;
                    string[] fields = Encoding.ASCII.GetString(reply, 3, reply.Length - 3).Split(';');
                    for (int i = 0; i + 1 < fields.Length; i++)
                    {
                        if (fields[i].Equals("InstanceName", StringComparison.OrdinalIgnoreCase) &&
                            fields[i + 1].Equals(instance, StringComparison.OrdinalIgnoreCase)) return true;
                    }
                    return false;
                }
                catch (SocketException)
                {
                    return false;
                }
            }
        }
    }
}
