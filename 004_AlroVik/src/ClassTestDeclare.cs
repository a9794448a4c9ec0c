/*
 * Reads the computer name twice through GetComputerNameA, once through this class's private import
 * and once through ModuleTestDeclare's public wrapper. It returns the name only when both reads
 * match, and an error text otherwise.
 */
using BrideLorConverter = VBtoConverter;
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace AlroVik
{
	public class ClassTestDeclare
	{
		[DllImport("kernel32", EntryPoint="GetComputerNameA")]
		private extern static unsafe bool GetComputerName_ClassPrivate(System.IntPtr lpBuffer, int* nSize);
		private unsafe bool GetComputerName_ClassPrivateWrp(ref string lpBuffer, ref int nSize)
		{
			bool GetComputerName_ClassPrivateRet = false;
			System.IntPtr lpBuffer_ = BrideLorConverter.GetByteFromString(lpBuffer);
			// Pinning nSize lets the API write the returned length back into the caller's
			// variable.
			fixed (int* nSize_ = &nSize)
			{ 
				GetComputerName_ClassPrivateRet = GetComputerName_ClassPrivate(lpBuffer_, nSize_);
			} 
			BrideLorConverter.GetStringFromByte(ref lpBuffer, lpBuffer_);
			return GetComputerName_ClassPrivateRet;
		}

		// test if Declare from Module can be parsed
		public string TestDeclareFromClass()
		{
			string functionReturnValue = null;
			string wComputername1 = "";
			string wComputername2 = "";
			string r = "";
			wComputername1 = Strings.Space(512);
			int length = wComputername1.Length;
			this.GetComputerName_ClassPrivateWrp(ref wComputername1, ref length);
			// The call changed length, so Left cuts the 512-space buffer down to the returned
			// name.
			wComputername1 = Strings.Left(wComputername1, length);
			wComputername2 = Strings.Space(512);
			length = wComputername2.Length;
			AlroVik.ModuleTestDeclare.GetComputerName_ModulePublicWrp(ref wComputername2, ref length);
			wComputername2 = Strings.Left(wComputername2, length);
			if (wComputername1 == wComputername2)
			{ r = wComputername1; }
			else
			{ r = "Error in TestDeclareFromClass"; }
			functionReturnValue = r;
			return functionReturnValue;
		}
	}
}
