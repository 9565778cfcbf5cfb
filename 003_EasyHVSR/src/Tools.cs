/*
 * Declares a two-value enum and a struct pairing Nome with path.
 */
using HVInversion; using System;

public enum ETipoSpettroDirezionalita { Relativo, Assoluto }
public struct Prog { public string Nome; public string path; }
