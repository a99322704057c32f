namespace ConsoleApplication1.My
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("MyTemplate", "8.0.0.0")]
    [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
    internal class MyComputer: global::Microsoft.VisualBasic.Devices.Computer
    {
        [System.Diagnostics.DebuggerHiddenAttribute()]
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)]
        public MyComputer()
        {
        }
    }

    [System.Diagnostics.DebuggerNonUserCode()]
    [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
    internal sealed class InternalXmlHelper
    {
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        private InternalXmlHelper()
        {
        }

        public static string get_Value(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source)
        {
            foreach (System.Xml.Linq.XElement e in source)
                return e.Value;
            return null;
        }

        public static void set_Value(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, string value)
        {
            foreach (System.Xml.Linq.XElement e in source)
            {
                e.Value = value;
                break;
            }
        }

        public static string get_AttributeValue(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, System.Xml.Linq.XName name)
        {
            foreach (System.Xml.Linq.XElement e in source)
                return (string)e.Attribute(name);
            return null;
        }

        public static void set_AttributeValue(System.Collections.Generic.IEnumerable<System.Xml.Linq.XElement> source, System.Xml.Linq.XName name, string value)
        {
            foreach (System.Xml.Linq.XElement e in source)
            {
                e.SetAttributeValue(name, value);
                break;
            }
        }

        public static string get_AttributeValue(System.Xml.Linq.XElement source, System.Xml.Linq.XName name)
        {
            return (string)source.Attribute(name);
        }

        public static void set_AttributeValue(System.Xml.Linq.XElement source, System.Xml.Linq.XName name, string value)
        {
            source.SetAttributeValue(name, value);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XAttribute CreateAttribute(System.Xml.Linq.XName name, object value)
        {
            if (value == null)
                return null;
            else
                return new System.Xml.Linq.XAttribute(name, value);
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XAttribute CreateNamespaceAttribute(System.Xml.Linq.XName name, System.Xml.Linq.XNamespace ns)
        {
            var att = new System.Xml.Linq.XAttribute(name, ns.NamespaceName);
            att.AddAnnotation(ns);
            return att;
        }

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public static object RemoveNamespaceAttributes(System.Xml.Linq.XNamespace[] ns, object obj)
        {
            if (ns != null && obj != null)
            {
                System.Xml.Linq.XElement e = obj as System.Xml.Linq.XElement;
                if (e != null)
                    return RemoveNamespaceAttributes(ns, e);
                System.Collections.IEnumerable l = obj as System.Collections.IEnumerable;
                if (l != null)
                    return RemoveNamespaceAttributes(ns, l);
            }
            return obj;
        }

        [System.Diagnostics.DebuggerNonUserCode()]
        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        private sealed class RemoveNamespaceAttributesClosure
        {
            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            internal RemoveNamespaceAttributesClosure(System.Xml.Linq.XNamespace[] ns) => m_ns = ns;
            private readonly System.Xml.Linq.XNamespace[] m_ns;

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            internal System.Xml.Linq.XElement ProcessXElement(System.Xml.Linq.XElement elem)
            {
                return InternalXmlHelper.RemoveNamespaceAttributes(m_ns, elem);
            }
            

            [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
            internal object ProcessObject(object obj)
            {
                System.Xml.Linq.XElement e = obj as System.Xml.Linq.XElement;
                if (e != null)
                    return InternalXmlHelper.RemoveNamespaceAttributes(m_ns, e);
                else
                    return obj;
            }
        }
        

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XElement RemoveNamespaceAttributes(System.Xml.Linq.XNamespace[] ns, System.Xml.Linq.XElement e)
        {
            if (ns != null && e != null)
            {
                for (System.Xml.Linq.XAttribute a = e.FirstAttribute; a != null; )
                {
                    System.Xml.Linq.XAttribute next = a.NextAttribute;
                    if (a.IsNamespaceDeclaration)
                    {
                        System.Xml.Linq.XNamespace aName = a.Annotation<System.Xml.Linq.XNamespace>();
                        if (aName != null)
                        {
                            for (var i = 0; i <= ns.Length - 1; i += 1)
                            {
                                if (aName == ns[i])
                                {
                                    a.Remove();
                                    break;
                                }
                            }
                        }
                    }
                    a = next;
                }
                return e;
            }
            return e;
        }
        

        [System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)]
        public static System.Xml.Linq.XNamespace GetNamespace(ref System.Xml.Linq.XNamespace xns, string ns)
        {
            if (xns == null) xns = System.Xml.Linq.XNamespace.Get(ns);
            return xns;
        }
    }
}
