/*
 * Static helpers that read hardware identifiers through WMI: a logical drive's volume serial
 * number, the MAC address of the first IP-enabled network adapter and the ProcessorId of the first
 * processor. Each helper queries WMI and returns the value as a string.
 */
using System;
using System.Management;

namespace RallaLor.Framework
{
    public class MachineInfo
    {
        public static string GetVolumeSerial(string strDriveLetter)
        {
            // An empty or null letter defaults to C, giving the object path
            // win32_logicaldisk.deviceid="C:". Pass the letter without a colon, since the path
            // appends one.
            if (strDriveLetter == "" || strDriveLetter == null) strDriveLetter = "C";
            ManagementObject disk = new ManagementObject("win32_logicaldisk.deviceid=\"" + strDriveLetter + ":\"");
            disk.Get();
            return disk["VolumeSerialNumber"].ToString();
        }

        public static string GetMACAddress()
        {
            ManagementClass mc = new ManagementClass("Win32_NetworkAdapterConfiguration");
            ManagementObjectCollection moc = mc.GetInstances();
            String MACAddress = string.Empty;
            foreach (ManagementObject mo in moc)
            {
                // Only the first adapter with IPEnabled true supplies the address, while the rest
                // are still iterated and disposed; with no such adapter the result is an empty
                // string.
                if (MACAddress == string.Empty)     // nur das erste
                {
                    if ((bool)mo["IPEnabled"] == true) MACAddress = mo["MacAddress"].ToString();
                }
                mo.Dispose();
            }

            // Colon-separated hex pairs become one continuous hex string.
            MACAddress = MACAddress.Replace(":", "");
            return (MACAddress);
        }

        public static string GetCPUId()
        {
            string cpuInfo = string.Empty;
            ManagementClass mc = new ManagementClass("Win32_Processor");
            ManagementObjectCollection moc = mc.GetInstances();
            foreach (ManagementObject mo in moc)
            {
                if (cpuInfo == string.Empty)
                {// only return cpuInfo from first CPU
                    cpuInfo = mo.Properties["ProcessorId"].Value.ToString();
                }
            }
            return cpuInfo;
        }    
    }
}
