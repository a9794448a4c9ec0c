/*
 * Declares kernel32 GetComputerNameA twice, once public and once private, plus user32
 * GetSystemMetrics, and wraps each computer-name import so that a managed string can act as the
 * native buffer. Each wrapper passes the pointer from VBtoConverter.GetByteFromString to the
 * native call, then hands that pointer to GetStringFromByte, which writes back into the ref
 * string. TestDeclareFromModule uses the private path: it makes a 512-space buffer, calls the
 * private wrapper, and cuts the buffer to the length the call reports.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.Compatibility;
using Microsoft.VisualBasic.Compatibility.VB6;
using System.Linq;

namespace AlroVik
{
    public class ModuleTestDeclare
    {

        //'Test Function from Module Declared with the options "public"
        [DllImport("kernel32", EntryPoint = "GetComputerNameA")]
        public static extern bool GetComputerName_ModulePublic(IntPtr lpBuffer, ref int nSize);
        public static bool GetComputerName_ModulePublicWrp(ref string lpBuffer, ref int nSize)
        {
            IntPtr ptrlpBuffer = VBtoConverter.GetByteFromString(lpBuffer);
            // nSize goes in as the buffer's capacity in characters and, under the Win32 contract,
            // comes back as the count written, not counting the terminating null.
            bool result = GetComputerName_ModulePublic(ptrlpBuffer, ref nSize);
            VBtoConverter.GetStringFromByte(ref lpBuffer, ptrlpBuffer);
            return result;
        }
        //        'Test Function from Module Declared with the options "Private"
        [DllImport("kernel32", EntryPoint = "GetComputerNameA")]
        private static extern bool GetComputerName_ModulePrivate(IntPtr lpBuffer, ref int nSize);
        private static bool GetComputerName_ModulePrivateWrp(ref string lpBuffer, ref int nSize)
        {
            IntPtr ptrlpBuffer = VBtoConverter.GetByteFromString(lpBuffer);
            bool result = GetComputerName_ModulePrivate(ptrlpBuffer, ref nSize);
            VBtoConverter.GetStringFromByte(ref lpBuffer, ptrlpBuffer);
            return result;
        }
        //        'Test Name GetSystemMetrics from Module Declared with the options "Public"
        [DllImport("User32", EntryPoint = "GetSystemMetrics")]
        public static extern int GetSystemMetrics_ModulePublic(int nIndex);
        public static string TestDeclareFromModule()
        {
            string TestDeclareFromModule = "";

            //        'Test Function from Module Declared with the options "Private"
            string ComputerName_Private = "";


            ComputerName_Private = Strings.Space(512);
            int nSize = ComputerName_Private.Length;

            GetComputerName_ModulePrivateWrp(ref ComputerName_Private, ref nSize);
            // Example: with a 512-space buffer and a five-letter machine name, nSize returns as 5
            // and Left keeps just those five characters, dropping the trailing spaces.
            TestDeclareFromModule = Strings.Left(ComputerName_Private, nSize);

            return TestDeclareFromModule;
        }
    }
}
