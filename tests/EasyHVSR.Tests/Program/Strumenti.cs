using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using Easy_HVSR;

namespace EasyHVSR.Tests
{
    /// <summary>What the tests of the main window share: its number format, its members by name.</summary>
    internal static class Strumenti
    {
        internal const BindingFlags Tutti = BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public;

        /// <summary>The program's own number format (FMain_Load): Italian with a decimal point.</summary>
        internal static void CulturaDelProgramma()
        {
            CultureInfo ci = new CultureInfo("it-IT");
            ci.NumberFormat.NumberDecimalSeparator = ".";
            ci.NumberFormat.NumberGroupSeparator = ",";
            Thread.CurrentThread.CurrentCulture = ci;
        }

        /// <summary>Calls the method of o that takes these arguments; its exception comes out as thrown.</summary>
        internal static object Chiama(object o, string nome, params object[] argomenti)
        {
            MethodInfo m = o.GetType().GetMethods(Tutti).Single(x => x.Name == nome && x.GetParameters().Length == argomenti.Length
                && x.GetParameters().Select((p, i) => argomenti[i] == null || p.ParameterType.IsInstanceOfType(argomenti[i])).All(b => b));
            try
            {
                return m.Invoke(o, argomenti);
            }
            catch (TargetInvocationException e)
            {
                ExceptionDispatchInfo.Capture(e.InnerException).Throw();
                throw;
            }
        }

        /// <summary>The field nome of o, declared by its class or a base class.</summary>
        internal static T Campo<T>(object o, string nome)
        {
            System.Type t = o.GetType();
            while (t.GetField(nome, Tutti) == null) t = t.BaseType;
            return (T)t.GetField(nome, Tutti).GetValue(o);
        }

        internal static void Imposta(FMain f, string nome, object valore)
        {
            typeof(FMain).GetField(nome, Tutti).SetValue(f, valore);
        }
    }
}
