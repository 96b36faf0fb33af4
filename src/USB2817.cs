using System;
using System.Runtime.InteropServices;

namespace Sys
{
    /// <summary>
    /// The USB2817.DLL functions that Program.cs calls to set the card's sixteen digital outputs
    /// and read its sixteen digital inputs.
    /// </summary>
    public class USB2817
    {
        ///<summary>
        ///Creates the device object; a handle of -1 means the card could not be opened.
        ///</summary>
        [DllImport("USB2817.DLL")]
        public static extern IntPtr USB2817_CreateDevice(int DeviceID);

        ///<summary>
        ///Sets the sixteen DO lines, one byte a line; a result of 0 or less is a failure.
        ///</summary>
        [DllImport("USB2817.DLL")]
        public static extern int USB2817_SetDeviceDO(IntPtr hDevice, byte[] bDOSts);

        ///<summary>
        ///Reads the sixteen DI lines, one byte a line; a result of 0 or less is a failure.
        ///</summary>
        [DllImport("USB2817.DLL")]
        public static extern int USB2817_GetDeviceDI(IntPtr hDevice, byte[] bDISts);

        ///<summary>
        ///Releases the device object that USB2817_CreateDevice created.
        ///</summary>
        [DllImport("USB2817.DLL")]
        public static extern int USB2817_ReleaseDevice(IntPtr hDevice);
    }
}
