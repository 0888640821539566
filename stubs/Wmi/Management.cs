// Stand-in for WMI (System.Management), which mono does not implement: it answers the three WMI
// queries the framework's MachineInfo makes from what this (Linux) machine reports.
// - Win32_LogicalDisk.VolumeSerialNumber: Linux has no drive letters, so every letter stands for the
//   root file system; its serial is the file system id (statfs f_fsid, derived from the file
//   system's UUID on ext4), as 16 hex digits in the order `stat -f -c %i /` prints them.
// - Win32_NetworkAdapterConfiguration: one instance per network interface but the loopback (WMI lists
//   none for it), in interface-index order; MACAddress "AA:BB:CC:DD:EE:FF" (null when the interface
//   has none), IPEnabled true when the interface has an IP address.
// - Win32_Processor: one instance per physical processor of /proc/cpuinfo; ProcessorId as on x86
//   Windows: CPUID leaf 1 EDX (feature flags) then EAX (signature), 16 hex digits.
// Only the members MachineInfo calls exist. Property names are case-insensitive, as in WMI.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net.NetworkInformation;
using System.Runtime.InteropServices;

namespace System.Management
{
    public class ManagementObject : IDisposable
    {
        private readonly string path;
        internal readonly PropertyDataCollection properties = new PropertyDataCollection();

        internal ManagementObject() { }

        public ManagementObject(string path)
        {
            this.path = path;
        }

        public PropertyDataCollection Properties
        {
            get { return properties; }
        }

        public object this[string propertyName]
        {
            get { return properties[propertyName].Value; }
        }

        /// <summary>
        /// Binds to the object the path names; only win32_logicaldisk.deviceid="X:" is known.
        /// </summary>
        public void Get()
        {
            string className = path.Split('.')[0];
            if (!className.Equals("Win32_LogicalDisk", StringComparison.OrdinalIgnoreCase))
                throw new NotSupportedException("WMI stand-in: unknown path " + path);

            StatFs fs;
            if (statfs("/", out fs) != 0)
                throw new IOException("statfs / failed, errno " + Marshal.GetLastWin32Error());
            properties.Set("VolumeSerialNumber", fs.Fsid0.ToString("X8") + fs.Fsid1.ToString("X8"));
        }

        public void Dispose() { }

        // struct statfs of 64-bit Linux
        [StructLayout(LayoutKind.Sequential)]
        private struct StatFs
        {
            public long Type, BlockSize, Blocks, BlocksFree, BlocksAvailable, Files, FilesFree;
            public uint Fsid0, Fsid1;
            public long NameLength, FragmentSize, Flags, Spare0, Spare1, Spare2, Spare3;
        }

        [DllImport("libc", SetLastError = true)]
        private static extern int statfs(string path, out StatFs buf);
    }

    public class ManagementClass
    {
        private readonly string className;

        public ManagementClass(string path)
        {
            className = path;
        }

        public ManagementObjectCollection GetInstances()
        {
            if (className.Equals("Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase))
                return new ManagementObjectCollection(NetworkAdapters());
            if (className.Equals("Win32_Processor", StringComparison.OrdinalIgnoreCase))
                return new ManagementObjectCollection(Processors());
            throw new NotSupportedException("WMI stand-in: unknown class " + className);
        }

        private static IEnumerable<ManagementObject> NetworkAdapters()
        {
            foreach (NetworkInterface ni in NetworkInterface.GetAllNetworkInterfaces())
            {
                if (ni.NetworkInterfaceType == NetworkInterfaceType.Loopback) continue;
                byte[] mac = ni.GetPhysicalAddress().GetAddressBytes();
                ManagementObject mo = new ManagementObject();
                mo.properties.Set("MACAddress", mac.Length == 0 ? null : string.Join(":", mac.Select(b => b.ToString("X2"))));
                mo.properties.Set("IPEnabled", ni.GetIPProperties().UnicastAddresses.Count > 0);
                yield return mo;
            }
        }

        // Linux's /proc/cpuinfo names of the CPUID leaf 1 EDX bits 0 to 31 (null: reserved)
        private static readonly string[] EdxFlags = {
            "fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", null, "sep",
            "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", null, "dts", "acpi", "mmx",
            "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe" };

        private static IEnumerable<ManagementObject> Processors()
        {
            List<string> physicalIds = new List<string>();
            string text = File.ReadAllText("/proc/cpuinfo");
            foreach (string block in text.Split(new[] { "\n\n" }, StringSplitOptions.RemoveEmptyEntries))
            {
                Dictionary<string, string> cpu = new Dictionary<string, string>();
                foreach (string line in block.Split('\n'))
                {
                    int colon = line.IndexOf(':');
                    if (colon > 0) cpu[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
                }
                string physicalId;
                cpu.TryGetValue("physical id", out physicalId);
                if (physicalIds.Contains(physicalId)) continue;
                physicalIds.Add(physicalId);

                ManagementObject mo = new ManagementObject();
                mo.properties.Set("ProcessorId", cpu.ContainsKey("cpu family") ? ProcessorId(cpu) : null);
                yield return mo;
            }
        }

        private static string ProcessorId(Dictionary<string, string> cpu)
        {
            int family = int.Parse(cpu["cpu family"]);
            int model = int.Parse(cpu["model"]);
            int stepping = int.Parse(cpu["stepping"]);
            // family above 15 and model above 15 are split into base and extended fields
            int baseFamily = Math.Min(family, 15);
            uint eax = (uint)((family - baseFamily) << 20 | (model >> 4) << 16 | baseFamily << 8 | (model & 15) << 4 | stepping);

            string[] flags = cpu["flags"].Split(' ');
            uint edx = 0;
            for (int bit = 0; bit < 32; bit++)
                if (EdxFlags[bit] != null && flags.Contains(EdxFlags[bit])) edx |= 1u << bit;
            return edx.ToString("X8") + eax.ToString("X8");
        }
    }

    public class ManagementObjectCollection : IEnumerable
    {
        private readonly List<ManagementObject> objects;

        internal ManagementObjectCollection(IEnumerable<ManagementObject> objects)
        {
            this.objects = objects.ToList();
        }

        public IEnumerator GetEnumerator()
        {
            return objects.GetEnumerator();
        }
    }

    public class PropertyDataCollection
    {
        private readonly Dictionary<string, PropertyData> data = new Dictionary<string, PropertyData>(StringComparer.OrdinalIgnoreCase);

        public PropertyData this[string propertyName]
        {
            get { return data[propertyName]; }
        }

        internal void Set(string name, object value)
        {
            data[name] = new PropertyData(value);
        }
    }

    public class PropertyData
    {
        private readonly object value;

        internal PropertyData(object value)
        {
            this.value = value;
        }

        public object Value
        {
            get { return value; }
        }
    }
}
