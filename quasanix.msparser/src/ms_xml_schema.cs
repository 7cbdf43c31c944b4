/*
 * Wraps a native XML schema reader that inherits error reporting from ms_errors. read_file takes
 * no argument, so the file it reads must come from state set earlier, and setFileName is the only
 * setter of a file name shown here. After reading, types can be listed by count and index or
 * looked up by name, and simple values or complex objects can be checked through the validate
 * methods, each of which returns a native string. Type descriptions come back as ms_xml_typeinfo
 * wrappers that do not own their pointers.
 */
namespace quasanix.msparser
{
    using System;
    using System.Runtime.InteropServices;

    public class ms_xml_schema : ms_errors
    {
        private HandleRef swigCPtr;

        /// <summary>
        /// The base gets the pointer converted by ms_xml_schema_SWIGUpcast; this class keeps the
        /// unconverted one for its own native calls.
        /// </summary>
        internal ms_xml_schema(IntPtr cPtr, bool cMemoryOwn) : base(msparserPINVOKE.ms_xml_schema_SWIGUpcast(cPtr), cMemoryOwn)
        {
            swigCPtr = new HandleRef(this, cPtr);
        }

        internal static HandleRef getCPtr(ms_xml_schema obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            else return obj.swigCPtr;
        }

        internal static HandleRef swigRelease(ms_xml_schema obj)
        {
            if (obj == null) return new HandleRef(null, IntPtr.Zero);
            // Handing ownership away a second time throws, because the flag is cleared on the
            // first call.
            if (!obj.swigCMemOwn) throw new ApplicationException("Cannot release ownership as memory is not owned");
            HandleRef ptr = obj.swigCPtr;
            obj.swigCMemOwn = false;
            obj.Dispose();
            return ptr;
        }

        protected override void Dispose(bool disposing)
        {
            // Serialises disposal so the native schema is deleted at most once, before the
            // ms_errors base cleans up its own handle.
            lock (this)
            {
                if (swigCPtr.Handle != IntPtr.Zero)
                {
                    if (swigCMemOwn)
                    {
                        swigCMemOwn = false;
                        msparserPINVOKE.delete_ms_xml_schema(swigCPtr);
                    }
                    swigCPtr = new HandleRef(null, IntPtr.Zero);
                }
                base.Dispose(disposing);
            }
        }

        public ms_xml_schema() : this(msparserPINVOKE.new_ms_xml_schema__SWIG_0(), true)
        {
        }

        /// <summary>
        /// Copy constructor: a null src becomes a zero pointer, and any error recorded by the
        /// native copy is thrown right after construction.
        /// </summary>
        public ms_xml_schema(ms_xml_schema src) : this(msparserPINVOKE.new_ms_xml_schema__SWIG_1(getCPtr(src)), true)
        {
            if (msparserPINVOKE.SWIGPendingException.Pending) throw msparserPINVOKE.SWIGPendingException.Retrieve();
        }

        public void defaultValues()
        {
            msparserPINVOKE.ms_xml_schema_defaultValues(swigCPtr);
        }

        public void copyFrom(ms_xml_schema right)
        {
            // Unlike the copy constructor, no pending-exception check follows this call.
            msparserPINVOKE.ms_xml_schema_copyFrom(swigCPtr, getCPtr(right));
        }

        public void setFileName(string str)
        {
            msparserPINVOKE.ms_xml_schema_setFileName(swigCPtr, str);
        }

        public string getFileName()
        {
            string ret = msparserPINVOKE.ms_xml_schema_getFileName(swigCPtr);
            return ret;
        }

        public void read_file()
        {
            // Has no return value and no pending-exception check here, so a failed read shows up
            // only through the native error state.
            msparserPINVOKE.ms_xml_schema_read_file(swigCPtr);
        }

        public int getNumberOfTypes()
        {
            int ret = msparserPINVOKE.ms_xml_schema_getNumberOfTypes(swigCPtr);
            return ret;
        }

        /// <summary>
        /// idx is passed unchecked; getNumberOfTypes gives the count to iterate against.
        /// </summary>
        public string getTypeName(int idx)
        {
            string ret = msparserPINVOKE.ms_xml_schema_getTypeName(swigCPtr, idx);
            return ret;
        }

        public ms_xml_typeinfo getTypeInfoByName(string typeName)
        {
            IntPtr cPtr = msparserPINVOKE.ms_xml_schema_getTypeInfoByName(swigCPtr, typeName);
            // A zero pointer becomes null, so callers must test for null. Otherwise the wrapper is
            // created with ownership false, so disposing it never deletes the native type
            // description.
            ms_xml_typeinfo ret = (cPtr == IntPtr.Zero) ? null : new ms_xml_typeinfo(cPtr, false);
            return ret;
        }

        public ms_xml_typeinfo getTypeInfoByNumber(int idx)
        {
            IntPtr cPtr = msparserPINVOKE.ms_xml_schema_getTypeInfoByNumber(swigCPtr, idx);
            ms_xml_typeinfo ret = (cPtr == IntPtr.Zero) ? null : new ms_xml_typeinfo(cPtr, false);
            return ret;
        }

        public bool isCustomType(string typeName)
        {
            bool ret = msparserPINVOKE.ms_xml_schema_isCustomType(swigCPtr, typeName);
            return ret;
        }

        /// <summary>
        /// Each validate method returns the native result string unchanged, with no
        /// pending-exception check.
        /// </summary>
        public string validateSimpleString(string strValue, string typeName)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateSimpleString(swigCPtr, strValue, typeName);
            return ret;
        }

        public string validateSimpleInteger(int intValue, string typeName)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateSimpleInteger(swigCPtr, intValue, typeName);
            return ret;
        }

        public string validateSimpleDouble(double dblValue, string typeName)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateSimpleDouble(swigCPtr, dblValue, typeName);
            return ret;
        }

        public string validateSimpleBool(bool boolValue, string typeName)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateSimpleBool(swigCPtr, boolValue, typeName);
            return ret;
        }

        public string validateComplexObject(ms_xml_IValidatable pObj, bool bDeep)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateComplexObject__SWIG_0(swigCPtr, ms_xml_IValidatable.getCPtr(pObj), bDeep);
            return ret;
        }

        /// <summary>
        /// Same as the two-argument overload but leaves bDeep to the native default.
        /// </summary>
        public string validateComplexObject(ms_xml_IValidatable pObj)
        {
            string ret = msparserPINVOKE.ms_xml_schema_validateComplexObject__SWIG_1(swigCPtr, ms_xml_IValidatable.getCPtr(pObj));
            return ret;
        }

        /// <summary>
        /// Property over a native int field; both accessors read and write native memory directly.
        /// </summary>
        public int _schemaFor
        {
            set
            {
                msparserPINVOKE.ms_xml_schema__schemaFor_set(swigCPtr, value);
            }
            get
            {
                int ret = msparserPINVOKE.ms_xml_schema__schemaFor_get(swigCPtr);
                return ret;
            }
        }
    }
}
