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
        internal const string PunteggiatriLista = ";";
        internal const string PunteggiatriListaRitorno = "\r";
        internal const string Nessuno = "";
        internal const string Listaprogressivi_0000000028 = "Caratteri letti dalla seriale: ";
        internal const string Listaprogressivi_0000000032 = "Lettura in corso, caratteri scartati: ";

        internal static string Risorsa(string sRisorsa)
        {
            return sRisorsa;
        }
    }
}
