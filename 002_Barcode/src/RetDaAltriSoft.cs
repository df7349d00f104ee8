namespace Barcode
{
    /// <summary>
    /// Ritorno da altri software. Questo programma non scrive log in immagini BMP o JPG: non c'e'
    /// nulla da togliere.
    /// </summary>
    internal static class RetDaAltriSoft
    {
        internal static void ToglieLog_BMP_JPG_Immagini()
        {
        }
    }
}
