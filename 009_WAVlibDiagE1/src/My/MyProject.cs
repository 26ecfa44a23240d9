/*
 * Holds the program's single application object and a lazily built default Form1, which Main hands
 * to Application.Run.
 */
namespace WAVlibDiagE1.My
{
    using System;
    using Microsoft.VisualBasic.ApplicationServices;

    /// <summary>The program's My: its application and the default instance of its form.</summary>
    internal static class MyProject
    {
        internal static readonly MyApplication Application = new MyApplication();
        internal static readonly MyForms Forms = new MyForms();

        internal sealed class MyApplication : WindowsFormsApplicationBase
        {
        }

        internal sealed class MyForms
        {
            private WAVlibDiagE1.Form1 form1;

            public WAVlibDiagE1.Form1 Form1
            {
                get
                {
                    // A disposed form, such as one the user has closed, is replaced on the next
                    // read, so callers never get a dead instance.
                    if (form1 == null || form1.IsDisposed)
                        form1 = new WAVlibDiagE1.Form1();
                    return form1;
                }
                set
                {
                    // Only null or the current instance may be assigned; null disposes the held
                    // form, so the next read builds a fresh one.
                    if (value != null && value != form1)
                        throw new ArgumentException("Property can only be set to Nothing");
                    if (value == null && form1 != null)
                        form1.Dispose();
                    form1 = value;
                }
            }
        }
    }
}
