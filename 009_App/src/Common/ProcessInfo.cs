using System;
using System.Collections.Generic;
using HDDObserver.Implementation.DF;

namespace App
{
    /// <summary>
    /// One polled disk: model, serial, active flag, work time, temperature, notices, the two
    /// health readings, its S.M.A.R.T. attributes, problem codes (drive letters), time of the
    /// reading and device key; <see cref="GetVolumes"/> holds the volumes on it.
    /// </summary>
    public class ProcessInfo
    {
        public string __nffd560d182369b08a8b3ed35;
        public string __n2f74d62c5e51079f4e0db990;
        public bool __n4a897d6b597d86f6186242d7;
        public int __naaf57ee8c549ef3df8a07abf;
        public int __na63266a0f924b8eb2b433776;
        public List<string> __n03fbfcbc8072bc9d03f988a0;
        public float __n6e0a3739682be074f93c7a26;
        public float __nf704f817e6e537247204989c;
        public List<HDDLib.DetailedSmartInfo> __nd818cb2342b0e5973a0208d7;
        public char[] __n2ca9c93bf343008cf37f13a5;
        public DateTime __n6e8d1a943f129896827384a6;
        public string __n7584a229c6b2ace6c0cc7f87;
        readonly List<DriveInfoEntry> m_Drives = new List<DriveInfoEntry>();

        public ProcessInfo(string model, string serial, bool active, int workTime, int temperature, List<string> notices, float health, float life, List<HDDLib.DetailedSmartInfo> attributes, char[] problemCodes, DateTime time, string key)
        {
            __nffd560d182369b08a8b3ed35 = model;
            __n2f74d62c5e51079f4e0db990 = serial;
            __n4a897d6b597d86f6186242d7 = active;
            __naaf57ee8c549ef3df8a07abf = workTime;
            __na63266a0f924b8eb2b433776 = temperature;
            __n03fbfcbc8072bc9d03f988a0 = notices;
            __n6e0a3739682be074f93c7a26 = health;
            __nf704f817e6e537247204989c = life;
            __nd818cb2342b0e5973a0208d7 = attributes;
            __n2ca9c93bf343008cf37f13a5 = problemCodes;
            __n6e8d1a943f129896827384a6 = time;
            __n7584a229c6b2ace6c0cc7f87 = key;
        }

        /// <summary>The model name.</summary>
        public string GetModel()
        {
            return __nffd560d182369b08a8b3ed35;
        }

        public List<DriveInfoEntry> GetVolumes()
        {
            return m_Drives;
        }
    }
}
