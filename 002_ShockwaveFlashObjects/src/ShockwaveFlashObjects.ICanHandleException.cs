#pragma warning disable CS1591

using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using stdole;

namespace ShockwaveFlashObjects
{
    /// <summary>
    /// Exposes a method that the Flash player can use to pass its exceptions to the host.
    /// </summary>
    [Guid("C5598E60-B307-11D1-B27D-006008C3FBFB")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    public interface ICanHandleException
    {
        /// <summary>
        /// Method that the Flash player can use to pass its exceptions to the host.
        /// </summary>
        /// <param name="pExcepInfo">Passed by the Flash player to communicate details about the exception.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CanHandleException([In] ref EXCEPINFO pExcepInfo, [MarshalAs(UnmanagedType.Struct), In] ref object pvar);
    }
}
