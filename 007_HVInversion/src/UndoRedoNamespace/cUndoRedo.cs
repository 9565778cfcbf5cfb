using System;
using System.Collections.Generic;
using System.Reflection;

namespace UndoRedoNamespace
{
    /// <summary>
    /// Holds one shared history for the whole application: each change is a pair of an object and
    /// its clone, kept at the same index in parallel lists.
    /// </summary>
    public class cUndoRedo
    {
        /// <summary>
        /// Lista di oggetti clonati nella posizione di undo
        /// </summary>
        private static List<object> UndoOggettiClonati = new List<object>();
        /// <summary>
        /// Lista di oggetti clonati nella posizione di redo
        /// </summary>
        private static List<object> RedoOggettiClonati = new List<object>();
        /// <summary>
        /// Lista di oggetti riferimento nella posizione di undo
        /// </summary>
        private static List<object> UndoOggettiRiferimento = new List<object>();
        /// <summary>
        /// Lista di oggetti riferimento nella posizione di redo
        /// </summary>
        private static List<object> RedoOggettiRiferimento = new List<object>();
        /// <summary>
        /// Aggiunge una modifica, puntando l'oggetto riferimento al clone
        /// </summary>
        /// <param name="Oggetto">Oggetto riferimento</param>
        /// <param name="Clone">Clone dell'oggetto</param>
        public static void AggiungiModifica(object Oggetto, object Clone)
        {
            // All four lists are created with the class, so Undo, Redo, the properties and
            // AzzeraModifiche can be called before the first change.
            // Both lists must grow together so a clone and its object keep the same index.
            UndoOggettiClonati.Add(Clone);
            UndoOggettiRiferimento.Add(Oggetto);
            // Any new change discards the redo history, since redo only makes sense straight after
            // undo.
            if (RedoOggettiClonati.Count > 0)
            {
                RedoOggettiClonati.Clear();
                RedoOggettiRiferimento.Clear();
            }
        }
        public static void Undo()
        {
            // With an empty history n is -1 and nothing happens.
            int n = UndoOggettiRiferimento.Count - 1;
            if (n < 0)
                return;
            // The newest pair moves to the redo lists, so undo and redo behave as two stacks.
            RedoOggettiClonati.Add(UndoOggettiClonati[n]);
            RedoOggettiRiferimento.Add(UndoOggettiRiferimento[n]);
            Scambia(UndoOggettiRiferimento[n], UndoOggettiClonati[n]);
            UndoOggettiClonati.RemoveAt(n);
            UndoOggettiRiferimento.RemoveAt(n);
        }
        public static void Redo()
        {
            int n = RedoOggettiRiferimento.Count - 1;
            if (n < 0)
                return;
            UndoOggettiClonati.Add(RedoOggettiClonati[n]);
            UndoOggettiRiferimento.Add(RedoOggettiRiferimento[n]);
            Scambia(RedoOggettiRiferimento[n], RedoOggettiClonati[n]);
            RedoOggettiClonati.RemoveAt(n);
            RedoOggettiRiferimento.RemoveAt(n);
        }
        /// <summary>
        /// Swaps the fields of the object and its clone, so the object takes the saved state and the
        /// clone keeps the one it leaves, for the opposite step.
        /// </summary>
        private static void Scambia(object Oggetto, object Clone)
        {
            for (Type t = Oggetto.GetType(); t != null; t = t.BaseType)
                foreach (FieldInfo f in t.GetFields(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly))
                {
                    object v = f.GetValue(Oggetto);
                    f.SetValue(Oggetto, f.GetValue(Clone));
                    f.SetValue(Clone, v);
                }
        }
        public static bool UndoPossibile
        {
            // Checks only the clone list, which always has the same count as the object list.
            get { return UndoOggettiClonati.Count > 0; }
        }
        public static bool RedoPossibile
        {
            get { return RedoOggettiClonati.Count > 0; }
        }
        public static void AzzeraModifiche()
        {
            UndoOggettiClonati.Clear();
            UndoOggettiRiferimento.Clear();
            RedoOggettiClonati.Clear();
            RedoOggettiRiferimento.Clear();
        }
    }
}
