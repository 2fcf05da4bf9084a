// Stand-in for the ZK time clocks' COM SDK (zkemkeeper.CZKEM): there is no COM and no clock here.
// CreateObject("zkemkeeper.CZKEM") finds this class by its ProgId. It answers the members that
// LordaVex.Recolha calls from the users kept beside it in RelogioZK.txt, for a clock at 127.0.0.1.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;

namespace zkemkeeper
{
    /// <summary>
    /// Connect_Net loads RelogioZK.txt as one user per line, fields split on ';', and later calls
    /// answer from those users while ignoring the machine number and the port. ReadAllUserID
    /// rewinds the cursor that SSR_GetAllUserInfo advances in file order. GetStrCardNumber reports
    /// the card of the user read last. Password always comes back empty.
    /// </summary>
    [ProgId("zkemkeeper.CZKEM")]
    public class CZKEM
    {
        string[][] utilizadores;
        int proximo;

        public bool Connect_Net(string IPAdd, int Port)
        {
            if (IPAdd != "127.0.0.1") return false;
            string ficheiro = Path.Combine(Path.GetDirectoryName(new Uri(typeof(CZKEM).Assembly.CodeBase).LocalPath), "RelogioZK.txt");
            utilizadores = File.ReadAllLines(ficheiro).Where(l => l.Trim() != "" && !l.StartsWith("#"))
                .Select(l => l.Split(';')).ToArray();
            return true;
        }

        public void Disconnect() { utilizadores = null; }

        public bool EnableDevice(int dwMachineNumber, bool bFlag) { return utilizadores != null; }

        public bool ReadAllUserID(int dwMachineNumber) { proximo = 0; return utilizadores != null; }

        public bool ReadAllTemplate(int dwMachineNumber) { return utilizadores != null; }

        public bool SSR_GetAllUserInfo(int dwMachineNumber, out string dwEnrollNumber, out string Name, out string Password, out int Privilege, out bool Enabled)
        {
            dwEnrollNumber = Name = Password = ""; Privilege = 0; Enabled = false;
            if (utilizadores == null || proximo >= utilizadores.Length) return false;
            string[] u = utilizadores[proximo++];
            dwEnrollNumber = u[0]; Name = u[1]; Privilege = int.Parse(u[3]); Enabled = u[4] == "1";
            return true;
        }

        // The card of the user last read by SSR_GetAllUserInfo.
        public bool GetStrCardNumber(out string ACardNumber)
        {
            ACardNumber = proximo > 0 ? utilizadores[proximo - 1][2] : "";
            return ACardNumber != "";
        }

        public bool SSR_GetUserTmpStr(int dwMachineNumber, string dwEnrollNumber, int dwFingerIndex, out string TmpData, out int TmpLength)
        {
            TmpData = Utilizador(dwEnrollNumber, 5).Split(',').Select(t => t.Split('='))
                .Where(t => t.Length == 2 && t[0] == dwFingerIndex.ToString()).Select(t => t[1]).FirstOrDefault() ?? "";
            TmpLength = TmpData.Length;
            return TmpData != "";
        }

        public bool GetUserFaceStr(int dwMachineNumber, string dwEnrollNumber, int dwFaceIndex, ref string TmpData, ref int TmpLength)
        {
            TmpData = Utilizador(dwEnrollNumber, 6);
            TmpLength = TmpData.Length;
            return TmpData != "";
        }

        string Utilizador(string numero, int campo)
        {
            string[] u = utilizadores?.FirstOrDefault(x => x[0] == numero);
            return u != null && u.Length > campo ? u[campo] : "";
        }
    }
}
