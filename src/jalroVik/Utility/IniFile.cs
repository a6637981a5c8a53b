/*
 * Reads and writes one INI file through the Windows profile functions in kernel32, imported with
 * by-reference VB-style strings. Each public accessor goes through GetKey or SetKey or calls the
 * API directly, and each call holds oLockObject. Integer and date accessors store their values as
 * text, with dates as six comma-separated numbers. Passing null as the key or the value to the
 * write function deletes a section or a key.
 */
using System;
using System.Runtime.InteropServices;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace jalroVik.Utility
{
    public class IniFile
	{
		[DllImport("kernel32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern int GetPrivateProfileString(
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpApplicationName,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpKeyName,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpDefault,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpReturnedString,
            int nSize,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpFileName
        );


		[DllImport("kernel32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern int WritePrivateProfileString(
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpApplicationName,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpKeyName,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpString,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpFileName
        );

		// Mono throws after the call when a VBByRefStr argument is null, so the calls that pass
		// null on purpose use these overloads, whose plain by-value strings pass null as NULL.
		[DllImport("kernel32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern int GetPrivateProfileString(
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpApplicationName,
			string lpKeyName,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpDefault,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpReturnedString,
            int nSize,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpFileName
        );

		[DllImport("kernel32.dll", CharSet=CharSet.Auto, SetLastError=true)]
		private static extern int WritePrivateProfileString(
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpApplicationName,
			string lpKeyName,
			string lpString,
            [MarshalAs(UnmanagedType.VBByRefStr)]
			ref string lpFileName
        );

		private string smFileName;
		/// <summary>
		/// Static lock taken around every API call; each constructor assigns a fresh object to it.
		/// </summary>
		private static object oLockObject;
		/// <summary>
		/// Reused buffer for GetKeys, filled with 20000 spaces on first use.
		/// </summary>
		private string mBuffer;

		public IniFile(string FileName)
		{
			smFileName = FileName;
            oLockObject = new Object();
		}

		public void RemoveKey(string Application, string Key)
		{
			lock (oLockObject) {
				// A null value makes WritePrivateProfileString delete the key from the section.
				WritePrivateProfileString(ref Application, Key, null, ref smFileName);
			}
		}


        /// <summary>
        /// IndexerName gives both indexers the name Key, so they overload each other by argument
        /// count.
        /// </summary>
        [System.Runtime.CompilerServices.IndexerName("Key")]
        public string this[string sApplication, string sKey]
        {
            get { return GetKey(sApplication, sKey); }
            set { SetKey(sApplication, sKey, value); }
        }

        [System.Runtime.CompilerServices.IndexerName("Key")]
        public string this[string sApplication, string sKey, string sDefault]
        {
            get { return GetKey(sApplication, sKey, sDefault); }
        }

		public int get_KeyInt(string sApplication, string sKey)
		{
            // An absent key reads as an empty string, which ToInteger cannot convert, so this
            // throws; the overload with nDefault avoids that for an absent key.
            return Conversions.ToInteger(GetKey(sApplication, sKey));
		}

		public void set_KeyInt(string sApplication, string sKey, int value)
		{
			SetKey(sApplication, sKey, Conversions.ToString(value));
		}

		public int get_KeyInt(string sApplication, string sKey, int nDefault)
		{
			return Conversions.ToInteger(GetKey(sApplication, sKey, Conversions.ToString(nDefault)));
		}

		public DateTime get_KeyDate(string sApplication, string sKey)
		{
			string[] vals;
			try {
				var sTemp = GetKey(sApplication, sKey);
				vals = Strings.Split(sTemp, ",");
				// The stored text must hold six integers in year, month, day, hour, minute, second
				// order; a missing part or a bad number is caught and gives default(DateTime).
				return new DateTime(Conversions.ToInteger(vals[0]), Conversions.ToInteger(vals[1]), Conversions.ToInteger(vals[2]), Conversions.ToInteger(vals[3]), Conversions.ToInteger(vals[4]), Conversions.ToInteger(vals[5]));
			} catch (Exception) {
				return default(DateTime);
			}
		}

		public void set_KeyDate(string sApplication, string sKey, DateTime value)
		{
			// This format writes exactly the comma layout that both get_KeyDate overloads split
			// and parse.
			SetKey(sApplication, sKey, Strings.Format(value, "yyyy,MM,dd,HH,mm,ss"));
		}

		public DateTime get_KeyDate(string sApplication, string sKey, string dDefault)
        {
            string[] vals;
            // dDefault is returned when the key is absent, so it must use the same comma layout to
            // parse; this read sits outside the try, so errors from it are not caught.
            var sTemp = GetKey(sApplication, sKey, dDefault);
            try
            {
                vals = Strings.Split(sTemp, ",");
                return new DateTime(Conversions.ToInteger(vals[0]), Conversions.ToInteger(vals[1]), Conversions.ToInteger(vals[2]), Conversions.ToInteger(vals[3]), Conversions.ToInteger(vals[4]), Conversions.ToInteger(vals[5]));
            }
            catch (Exception)
            {
                return default(DateTime);
            }
        }
        public Collection GetKeys(string Application)
        {
            string[] vals;
            int nRet;
            int nCount;
            var oKeys = new Collection();

            // Strings.Len treats a null string as length 0, so the buffer is created on the first
            // call and kept for later ones.
            if ((Strings.Len(mBuffer) == 0))
            {
                mBuffer = Strings.Space(20000);
            }

            lock (oLockObject) {
                string sDefault = "";
                // A null key makes the API return every key name of the section.
                nRet = GetPrivateProfileString(ref Application, null, ref sDefault, ref mBuffer, Strings.Len(mBuffer), ref smFileName);

                // The API separates the names with NUL characters and returns the count copied;
                // splitting on NUL leaves empty pieces, which the loop below drops, and a section
                // with no keys yields an empty collection.
                vals = Strings.Split(Strings.Mid(mBuffer, 1, nRet), "\0");
            }

            for (nCount = Information.LBound(vals, 1); (nCount <= Information.UBound(vals, 1)); nCount++)
					{
                if ((vals[nCount] != ""))
                {
                    oKeys.Add(vals[nCount]);
                }
					}
            return oKeys;
        }
		public void RemoveApplication(string Application)
        {
            lock (oLockObject)
            {
                // A null key removes the whole section together with all its keys.
                WritePrivateProfileString(
                    ref Application, null, null, ref smFileName);
            }
        }
        public string FileName
        {
            get { return smFileName; }
            set { smFileName = value; }
        }

        private string GetKey(string Application, string Key, string sDefault = "")
        {
            int nRet;
            string sValue;

            lock (oLockObject)
            {
                // The 255-character buffer caps the value length, so longer values come back cut
                // short.
                sValue = new string('\0', 255);
                nRet = GetPrivateProfileString(
                    ref Application, ref Key, ref sDefault, ref sValue, Strings.Len(sValue), ref smFileName);
                // nRet is the number of characters copied, so Left drops the unused NUL padding; a
                // value "abc" gives nRet 3 and returns "abc".
                sValue = Strings.Left(sValue, nRet);
            }

            return sValue;
        }


        private void SetKey(string Application, string Key, string Value)
        {
            lock (oLockObject)
            {
                // Writing creates the section and key when needed and overwrites any existing
                // value.
                WritePrivateProfileString(ref Application, ref Key, ref Value, ref smFileName);
            }
        }
    }
}
