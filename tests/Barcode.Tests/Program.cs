using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

// The program keeps its settings and logs in the executable's folder, shared by every test.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Barcode.Tests
{
    /// <summary>
    /// Reaches the program's own members from behind the licence check: the form is built as
    /// Program builds it and its handlers are called directly, never frmMain_Load's key check.
    /// </summary>
    internal static class Program
    {
        /// <summary>The folder the program runs from (Application.ExecutablePath's).</summary>
        public static readonly string Dir = Path.GetDirectoryName(Application.ExecutablePath) + "/";

        /// <summary>Removes what an earlier test left in the program's folder.</summary>
        public static void Clean()
        {
            foreach (string f in new[] { "TPALAYOUT.XML", "TPA.INI", "TpaBarErr.txt", "TpaBarWrn.txt", "LISTA.BRC" })
                File.Delete(Dir + f);
        }

        /// <summary>A new main window, as Program.Main builds it, with its handle created.</summary>
        public static frmMain Form()
        {
            frmMain frm = new frmMain();
            IntPtr h = frm.Handle;
            return frm;
        }

        public static object Call(object o, string name, params object[] args)
        {
            try
            {
                return o.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).Invoke(o, args);
            }
            catch (TargetInvocationException e)
            {
                throw e.InnerException;
            }
        }

        public static T Get<T>(object o, string name)
        {
            return (T)o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(o);
        }

        public static void Set(object o, string name, object value)
        {
            o.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).SetValue(o, value);
        }
    }
}
