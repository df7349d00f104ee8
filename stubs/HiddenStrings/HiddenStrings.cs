// Stand-in for the string-protector run time of the maker's build (not this project's code). The
// program's hidden strings stay hidden: every call hands back string.Empty, whatever the number, and
// the module initialisers do nothing. Nothing here decodes anything.
namespace Protection
{
    public static class StringDecoder
    {
        public static string Decode(int n)
        {
            return string.Empty;
        }
    }
}

namespace Barcode
{
    internal static class StringDecryptor
    {
        public static string GetString(int n)
        {
            return string.Empty;
        }

        public static string Decrypt(int n)
        {
            return string.Empty;
        }
    }

    internal static class ModuleInitializer
    {
        public static void Initialize()
        {
        }
    }
}

namespace PRyNfW6mjuaTGj2S0j
{
    internal static class x2e4SAFyXo7xT4t2H1
    {
        public static string x18ZyIKtY(int n)
        {
            return string.Empty;
        }
    }
}

namespace LOES243EbYKmKmg9PG
{
    internal static class GnrIWmdSCJyrvlrpKd
    {
        public static void taO9Tswzqwfcx()
        {
        }
    }
}
