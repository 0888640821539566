using System.Diagnostics;
using System.IO;
using RallaLor.Framework;
using Xunit;

namespace RallaLor.Framework.Tests
{
    public class MachineInfoTests
    {
        private static string Sh(string command)
        {
            ProcessStartInfo psi = new ProcessStartInfo("bash", "-c \"" + command + "\"");
            psi.UseShellExecute = false;
            psi.RedirectStandardOutput = true;
            using (Process p = Process.Start(psi))
            {
                string output = p.StandardOutput.ReadToEnd();
                p.WaitForExit();
                return output.Trim();
            }
        }

        [Fact]
        public void MachineInfo_gives_this_machines_volume_serial_mac_and_cpu_id()
        {
            // stat drops leading zeros of the 16 hex digits
            Assert.Equal(Sh("stat -f -c %i /").ToUpper().PadLeft(16, '0'), MachineInfo.GetVolumeSerial("C"));

            // the first adapter (by interface index) but the loopback that has an IP address
            string adapter = Sh("ip -o addr show | awk '$2 != \\\"lo\\\" {print $2; exit}'");
            string mac = adapter == "" ? "" : File.ReadAllText("/sys/class/net/" + adapter + "/address").Trim();
            Assert.Equal(mac.Replace(":", "").ToUpper(), MachineInfo.GetMACAddress());

            // CPUID leaf 1 as the processor answers it: EAX, EBX, ECX, EDX; the id is EDX then EAX
            string[] cpuid = Sh("dd if=/dev/cpu/0/cpuid bs=16 count=1 skip=1 iflag=skip_bytes status=none | od -An -tx4")
                .Split(new[] { ' ' }, System.StringSplitOptions.RemoveEmptyEntries);
            Assert.Equal((cpuid[3] + cpuid[0]).ToUpper(), MachineInfo.GetCPUId());
        }
    }
}
