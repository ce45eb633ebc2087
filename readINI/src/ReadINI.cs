/*
 * Reads and writes values in INI files by calling the Windows ANSI profile-string functions in
 * kernel32 through P/Invoke. Reading hands the native call a fixed 255-character buffer and trims
 * it to the count returned. Writing strips line breaks from the value before passing it on.
 */
using System;

namespace readINI
{
   public class ReadINI
   {
      /// <summary>
      /// VBByRefStr passes each string as a writable buffer, which lets the native call fill sTemp
      /// in place.
      /// </summary>
      [System.Runtime.InteropServices.DllImport("kernel32", EntryPoint = "GetPrivateProfileStringA", ExactSpelling = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true)]
      public static extern int GetPrivateProfileString([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpApplicationName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpKeyName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpReturnedString, int nSize, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpFileName);
      [System.Runtime.InteropServices.DllImport("kernel32", EntryPoint = "WritePrivateProfileStringA", ExactSpelling = true, CharSet = System.Runtime.InteropServices.CharSet.Ansi, SetLastError = true)]
      public static extern int WritePrivateProfileString([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpApplicationName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpKeyName, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpString, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.VBByRefStr)] ref string lpFileName);
      
      public static string sGetINI(String sINIFile, String sSection, String sKey, String sDefault)
      {         
         int iI;
         
         // The 255 spaces only reserve room; the length must match the nSize passed next.
         string sTemp = Microsoft.VisualBasic.Strings.Space(255);
         // The count returned excludes the terminating null: a value "abc" gives 3 and
         // Substring(0, 3) yields "abc". A missing key yields the default.
         iI = GetPrivateProfileString(ref sSection, ref sKey, ref sDefault, ref sTemp, 255, ref sINIFile);         
         return sTemp.Substring(0, iI);
      }

      public static void writeINI(String sINIFile, String sSection, String sKey, String sValue)
      {
         // Carriage returns and line feeds become nulls, so the native side stops at the first
         // line break: "a\r\nb" is stored as "a".
         sValue = sValue.Replace("\r", "\0");
         sValue = sValue.Replace("\n", "\0");
         WritePrivateProfileString(ref sSection, ref sKey, ref sValue, ref sINIFile);
      }
   }
}
