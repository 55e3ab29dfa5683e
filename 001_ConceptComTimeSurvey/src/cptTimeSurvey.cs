using System;
using System.Runtime.InteropServices;

namespace ConceptComTimeSurvey
{
    // The coclass interfaces: what a .NET caller names to create each class.

    [ComImport]
    [Guid("A821EEA8-BC17-4587-9638-47776734B3FB")]
    [CoClass(typeof(cptTimeSurveyClass))]
    public interface cptTimeSurvey : _cptTimeSurvey
    {
    }

    [ComImport]
    [Guid("987889E2-AB93-4860-81B9-11E2E907BEBB")]
    [CoClass(typeof(cptTimeSurveyDetClass))]
    public interface cptTimeSurveyDet : _cptTimeSurveyDet
    {
    }

    [ComImport]
    [Guid("47D7A044-D492-4F86-989F-E8791A9CBAE1")]
    [CoClass(typeof(cptTimeSurveyDetsClass))]
    public interface cptTimeSurveyDets : _cptTimeSurveyDets
    {
    }

    [ComImport]
    [Guid("954EB75C-DD12-45B6-9E4C-0EA0727BA811")]
    [CoClass(typeof(cptTimeSurveyErrsClass))]
    public interface cptTimeSurveyErrs : _cptTimeSurveyErrs
    {
    }

    [ComImport]
    [Guid("9A4B16B4-77D3-402E-9628-E40997FC66DC")]
    [CoClass(typeof(cptTimeSurveyObjClass))]
    public interface cptTimeSurveyObj : _cptTimeSurveyObj
    {
    }

    [ComImport]
    [Guid("35BF6088-D8B3-4A91-AAFD-F7E397CA31B3")]
    [CoClass(typeof(cptTimeSurveyQtyClass))]
    public interface cptTimeSurveyQty : _cptTimeSurveyQty, __cptTimeSurveyQty_Event
    {
    }

    /// <summary>The managed form of __cptTimeSurveyQty, joined to it through __cptTimeSurveyQty_EventProvider.</summary>
    [ComEventInterface(typeof(__cptTimeSurveyQty), typeof(__cptTimeSurveyQty_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface __cptTimeSurveyQty_Event
    {
        event __cptTimeSurveyQty_ChangeRilRightEventHandler ChangeRilRight;
    }

    internal sealed partial class __cptTimeSurveyQty_EventProvider
    {
        event __cptTimeSurveyQty_ChangeRilRightEventHandler __cptTimeSurveyQty_Event.ChangeRilRight
        {
            add { this.add_ChangeRilRight(value); }
            remove { this.remove_ChangeRilRight(value); }
        }

        /// <summary>Unadvises each sink still held and releases the connection point.</summary>
        private void Finalize()
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    return;
                }
                try
                {
                    foreach (__cptTimeSurveyQty_SinkHelper sink in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    Marshal.ReleaseComObject(this.m_ConnectionPoint);
                }
                catch (Exception)
                {
                }
                this.m_ConnectionPoint = null;
                this.m_aEventSinkHelpers = null;
            }
        }
    }
}
