using System;

/// <summary>
/// The event data of XlsEventHandler (XlsCrtNet5.cs). Nothing reads any member of it.
/// </summary>
public class XlsEventArgs : EventArgs
{
}
