namespace Raldenia.Traduzioni
{
    /// <summary>
    /// Stringhe fisse usate da frmMain.Seriale.cs: separatori dei campi di log e di lista (come
    /// C_SEP_EDP), nome del file dati spessori letto da LeggeSpessori e chiavi degli avvisi della
    /// seriale, tradotte da RisorsaStringa.
    /// </summary>
    internal static class Stringhe
    {
        internal const string DatiSpessori = "DatiSpessori.txt";
        internal const string SeparatoreCampi = ";";
        internal const string RitornoCarrello = "\r";
        internal const string Nessuno = "";
        internal const string CaratteriLettiSeriale = "Caratteri letti dalla seriale: ";
        internal const string CaratteriScartatiSeriale = "Lettura in corso, caratteri scartati: ";

        internal static string Risorsa(string sRisorsa)
        {
            return sRisorsa;
        }
    }
}
