/*
 * Describes one schema type from the native side: its kind flags, base type and annotation, and
 * optional numeric and length limits. Each limit is read as a has/get pair, and nothing here stops
 * a caller from reading the value when the has flag is false. Enumerations, elements and
 * attributes are indexed lists: a getNumberOf method gives the count, and idx-based getters read
 * each entry. Wrappers returned by ms_xml_schema lookups do not own their pointer, while objects
 * built with the public constructors own and delete theirs.
 */
namespace quasanix.msparser
{
    using System;
    using System.Runtime.InteropServices;

    public class ms_xml_typeinfo : IDisposable
    {
        /// <summary>
        /// Native pointer; reset to zero on Dispose.
        /// </summary>
        private HandleRef swigCPtr;
        /// <summary>
        /// False for wrappers handed out by ms_xml_schema, so their Dispose only zeroes the handle.
        /// </summary>
        protected bool swigCMemOwn;

        internal ms_xml_typeinfo(IntPtr cPtr, bool cMemoryOwn)
        {
            swigCMemOwn = cMemoryOwn;
            swigCPtr = new HandleRef(this, cPtr);
        }

        internal static HandleRef getCPtr(ms_xml_typeinfo obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            else return obj.swigCPtr;
        }

        internal static HandleRef swigRelease(ms_xml_typeinfo obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            // Ownership can be released only once, because the flag is cleared just below.
            if (!obj.swigCMemOwn) throw new ApplicationException("Cannot release ownership as memory is not owned");
            HandleRef ptr = obj.swigCPtr;
            obj.swigCMemOwn = false;
            obj.Dispose();
            return ptr;
        }

        ~ms_xml_typeinfo()
        {
            // The finalizer frees native memory only when this wrapper owns it.
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            // Stops a second, finalizer-driven pass after an explicit Dispose.
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            lock (this)
            {
                // Guards against repeated Dispose, and against a released wrapper whose handle is
                // already zero.
                if (swigCPtr.Handle != IntPtr.Zero)
                {
                    if (swigCMemOwn)
                    {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_xml_typeinfo(swigCPtr);
                    }
                    swigCPtr = new HandleRef(null, IntPtr.Zero);
                }
            }
        }

        public ms_xml_typeinfo() : this(msparserPINVOKE.new_ms_xml_typeinfo__SWIG_0(), true)
        {
        }

        /// <summary>
        /// Copy constructor: a null src becomes a zero pointer, and errors recorded by the native
        /// copy are thrown here.
        /// </summary>
        public ms_xml_typeinfo(ms_xml_typeinfo src) : this(msparserPINVOKE.new_ms_xml_typeinfo__SWIG_1(getCPtr(src)), true)
        {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }

        public void defaultValues()
        {
            msparserPINVOKE.ms_xml_typeinfo_defaultValues(swigCPtr);
        }

        public void copyFrom(ms_xml_typeinfo right)
        {
            // No pending-exception check follows, unlike the copy constructor.
            msparserPINVOKE.ms_xml_typeinfo_copyFrom(swigCPtr, getCPtr(right));
        }

        public string getTypeName()
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getTypeName(swigCPtr);
            return ret;
        }

        public bool isComplexSequence()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_isComplexSequence(swigCPtr);
            return ret;
        }

        public bool isComplexChoice()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_isComplexChoice(swigCPtr);
            return ret;
        }

        public bool isExtensionType()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_isExtensionType(swigCPtr);
            return ret;
        }

        public bool isRestrictionType()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_isRestrictionType(swigCPtr);
            return ret;
        }

        public string getBaseType()
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getBaseType(swigCPtr);
            return ret;
        }

        public string getTypeAnnotation()
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getTypeAnnotation(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Check this first; getMinInclusive returns a double whether or not the limit exists.
        /// </summary>
        public bool hasMinInclusive()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_hasMinInclusive(swigCPtr);
            return ret;
        }

        public double getMinInclusive()
        {
            double ret = msparserPINVOKE.ms_xml_typeinfo_getMinInclusive(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Same pairing as the minimum: getMaxInclusive returns a value even when this is false.
        /// </summary>
        public bool hasMaxInclusive()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_hasMaxInclusive(swigCPtr);
            return ret;
        }

        public double getMaxInclusive()
        {
            double ret = msparserPINVOKE.ms_xml_typeinfo_getMaxInclusive(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Pairs with getMinLength, and hasMaxLength pairs with getMaxLength the same way.
        /// </summary>
        public bool hasMinLength()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_hasMinLength(swigCPtr);
            return ret;
        }

        public int getMinLength()
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getMinLength(swigCPtr);
            return ret;
        }

        public bool hasMaxLength()
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_hasMaxLength(swigCPtr);
            return ret;
        }

        public int getMaxLength()
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getMaxLength(swigCPtr);
            return ret;
        }

        /// <summary>
        /// Count for the idx argument of getEnumerationValue and getEnumerationAnnotation.
        /// </summary>
        public int getNumberOfEnumerations()
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getNumberOfEnumerations(swigCPtr);
            return ret;
        }

        /// <summary>
        /// idx is passed unchecked, with no pending-exception check.
        /// </summary>
        public string getEnumerationValue(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getEnumerationValue(swigCPtr, idx);
            return ret;
        }

        public string getEnumerationAnnotation(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getEnumerationAnnotation(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// Count for the element getters that take idx: name, type, annotation, min and max occurs.
        /// </summary>
        public int getNumberOfElements()
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getNumberOfElements(swigCPtr);
            return ret;
        }

        public string getElementName(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getElementName(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// The lookup by name is done natively; this side defines no not-found value.
        /// </summary>
        public int findElement(string name)
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_findElement(swigCPtr, name);
            return ret;
        }

        public string getElementType(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getElementType(swigCPtr, idx);
            return ret;
        }

        public string getElementAnnotation(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getElementAnnotation(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// Occurrence limits come back as plain ints from the native side.
        /// </summary>
        public int getElementMinOccurs(int idx)
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getElementMinOccurs(swigCPtr, idx);
            return ret;
        }

        public int getElementMaxOccurs(int idx)
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getElementMaxOccurs(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// Count for the attribute getters that take idx.
        /// </summary>
        public int getNumberOfAttributes()
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_getNumberOfAttributes(swigCPtr);
            return ret;
        }

        public string getAttributeName(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getAttributeName(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// The lookup is native; the meaning of the returned int is not defined on this side.
        /// </summary>
        public int findAttribute(string name)
        {
            int ret = msparserPINVOKE.ms_xml_typeinfo_findAttribute(swigCPtr, name);
            return ret;
        }

        public string getAttributeType(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getAttributeType(swigCPtr, idx);
            return ret;
        }

        public string getAttributeAnnotation(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getAttributeAnnotation(swigCPtr, idx);
            return ret;
        }

        public MS_XML_ATTRIBUTE_USE getAttributeUse(int idx)
        {
            // The native int is cast directly to MS_XML_ATTRIBUTE_USE, so the native numbering
            // must match that enum.
            MS_XML_ATTRIBUTE_USE ret = (MS_XML_ATTRIBUTE_USE)msparserPINVOKE.ms_xml_typeinfo_getAttributeUse(swigCPtr, idx);
            return ret;
        }

        /// <summary>
        /// Check this before getAttributeDefault, which returns a string whether or not a default
        /// exists.
        /// </summary>
        public bool hasAttributeDefault(int idx)
        {
            bool ret = msparserPINVOKE.ms_xml_typeinfo_hasAttributeDefault(swigCPtr, idx);
            return ret;
        }

        public string getAttributeDefault(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_typeinfo_getAttributeDefault(swigCPtr, idx);
            return ret;
        }
    }
}
