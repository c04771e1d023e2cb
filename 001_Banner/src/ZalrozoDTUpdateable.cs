/*
 * An assembly-level attribute that holds a product name, a revision number and an enabled flag.
 * All three are set once in the constructor and exposed only through read-only properties.
 */
using System;
using System.Runtime.InteropServices;

[AttributeUsage(AttributeTargets.Assembly)]
[ComVisible(false)]
public sealed class ZalrozoDTUpdateable : Attribute
{
    private string m_productName;
    private bool m_isEnabled;
    private int m_revision;

    public ZalrozoDTUpdateable(string productName, int revision, bool isEnabled)
    {
        m_productName = productName;
        m_revision = revision;
        m_isEnabled = isEnabled;
    }

    public string ProductName
    {
        get { return m_productName; }
    }

    public bool IsEnabled
    {
        get { return m_isEnabled; }
    }

    public int Revision
    {
        get { return m_revision; }
    }
}
