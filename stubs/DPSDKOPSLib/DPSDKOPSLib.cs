// Stand-in for the DigitalPersona fingerprint SDK's COM interop assembly DPSDKOPSLib (tlbimp of its
// DPSDKOps type library), a Windows-only device library. It holds only what the 018 wrapper
// controls (AxDPSDKOPSLib) name: the control interfaces, their event interfaces and the enums.
// There is no reader here and Mono's AxHost creates no ActiveX control, so the wrappers never get
// an ocx; a reader's events reach them through their event multicasters, which implement the event
// interfaces below.
using System;
using System.Runtime.InteropServices;

namespace DPSDKOPSLib
{
    public enum AIErrors { Er_OK = 0, Er_Fail = 1, Er_Cancelled = 2, Er_NoDevice = 3, Er_BadQuality = 4 }

    public enum AISecureModeMask { SecureMode_None = 0, SecureMode_Nonce = 1, SecureMode_Signature = 2 }

    public enum AIDevPriorities { Dp_Cooperative = 0, Dp_Exclusive = 1, Dp_Low = 2 }

    public enum AIRegTargets { Rt_Local = 0, Rt_Server = 1 }

    public enum AITemplateTypes { Tt_PreRegistration = 0, Tt_Registration = 1, Tt_Verification = 2 }

    public interface IFPGetSampleX
    {
        AISecureModeMask SecureMode { get; set; }
        AIErrors SetNonce(object val);
        AIErrors SelectDevice(string serNum);
        AIErrors SetDevicePriority(AIDevPriorities priority, int hWnd);
        AIErrors Cancel();
        AIErrors Run([Optional] object val);
        AIErrors CreateOp();
        AIErrors SetHost(string vHost);
    }

    // Not derived from IFPGetSampleX: the wrapper looks Run up with typeof(IFPGetTemplateX).GetMethod.
    public interface IFPGetTemplateX
    {
        AISecureModeMask SecureMode { get; set; }
        AITemplateTypes TemplateType { get; set; }
        AIErrors SetNonce(object val);
        AIErrors SelectDevice(string serNum);
        AIErrors SetDevicePriority(AIDevPriorities priority, int hWnd);
        AIErrors Cancel();
        AIErrors Run([Optional] object val);
        AIErrors CreateOp();
        AIErrors SetHost(string vHost);
    }

    public interface IFPRegisterTemplateX2
    {
        AISecureModeMask SecureMode { get; set; }
        bool Learning { get; set; }
        AIRegTargets Target { get; set; }
        bool UsingXTFTemplate { get; set; }
        AIErrors SelectDevice(string serNum);
        AIErrors SetDevicePriority(AIDevPriorities priority, int hWnd);
        AIErrors Cancel();
        AIErrors Run([Optional] object val);
        AIErrors CreateOp();
        AIErrors SetHost(string vHost);
    }

    public interface IFPVerifyTemplateX
    {
        AISecureModeMask SecureMode { get; set; }
        bool Learning { get; set; }
        object SecurityLevel { get; set; }
        AIErrors SelectDevice(string serNum);
        AIErrors SetDevicePriority(AIDevPriorities priority, int hWnd);
        AIErrors Cancel();
        AIErrors Run([Optional] object val);
        AIErrors CreateOp();
        AIErrors SetHost(string vHost);
    }

    public interface _IFPGetSampleXEvents
    {
        void Error(AIErrors errcode);
        void DevConnected();
        void DevDisconnected();
        void Done(object pSample);
    }

    public interface _IFPGetTemplateXEvents
    {
        void Error(AIErrors errcode);
        void DevConnected();
        void DevDisconnected();
        void Done(object pTemplate);
    }

    public interface _IFPRegisterTemplateXEvents
    {
        void Error(AIErrors errcode);
        void DevConnected();
        void DevDisconnected();
        void Done(object pTemplate);
    }

    public interface _IFPVerifyTemplateXEvents
    {
        void Error(AIErrors errcode);
        void DevConnected();
        void DevDisconnected();
        void Done(bool verifyOk, ref Array pInfo, AISecureModeMask val);
    }
}
