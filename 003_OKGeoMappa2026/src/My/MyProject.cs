using System;

namespace OK_GeoMappa2026.My
{
    /// <summary>
    /// The default form instances that Visual Basic's My.Forms gives, which Form1.cs calls
    /// (MyProject.Forms.Colorefondo): one instance per form, made again once disposed.
    /// </summary>
    internal static class MyProject
    {
        internal static class Forms
        {
            private static Form1 form1;
            private static Colorefondo colorefondo;

            public static Form1 Form1
            {
                get { return (form1 == null || form1.IsDisposed) ? (form1 = new Form1()) : form1; }
            }

            public static Colorefondo Colorefondo
            {
                get { return (colorefondo == null || colorefondo.IsDisposed) ? (colorefondo = new Colorefondo()) : colorefondo; }
            }
        }
    }
}
