#pragma warning disable 1591

namespace GARRORIO
{
    /// <summary>
    /// Outgoing interface through which the component calls back into managed code. It is named in
    /// cGarroRioClass's ComSourceInterfaces and in ComEventInterface on __cGarroRio_Event, and
    /// __cGarroRio_SinkHelper implements it, so its Guid and member layout must stay as they are
    /// for the component's callbacks to reach the sink.
    /// </summary>
    [System.Runtime.InteropServices.Guid("707C5D04-45DF-4663-B749-6B820158E43B")]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(((System.Int16)(2)))]
    [System.Runtime.InteropServices.TypeLibType(((System.Int16)(4240)))]
    public interface __cGarroRio
    {
        /// <summary>
        /// DispId 1 is the number the component uses when it raises this callback, so the sink's
        /// method receives it only while the id matches. Both parameters are ref, so a handler may
        /// overwrite the kind or the BStr string, and those values travel back to the caller across
        /// the COM boundary.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1)]
        void peRespuesta([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref GARRORIO.eTipoRespuesta pintRespuesta, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrDato);
    }

    /// <summary>
    /// Tells a peRespuesta receiver which kind of result the accompanying string holds. It crosses
    /// COM as a 32-bit int, so each member's number, not its name, is what both sides agree on.
    /// Renumbering a member would make existing callbacks be read as a different kind.
    /// </summary>
    [System.Runtime.InteropServices.Guid("3DB95FD4-A301-4077-9FA7-A0A81EA280FD")]
    public enum eTipoRespuesta : int
    {
        /// <summary>
        /// Values run from 0 to 12 with no gaps. C# does not range-check enum casts, so a number
        /// outside this range coming from the component still arrives as an eTipoRespuesta, and a
        /// switch over it needs a default branch.
        /// </summary>
        eeFirmware = 0,
        eeSingleTag = 1,
        eeMultiTag = 2,
        eeLectura = 3,
        eeStatusCommand = 4,
        eeReadBlockData = 5,
        eeKillTag = 6,
        eeLog = 7,
        eeWriteUserData = 8,
        eeWriteMemory = 9,
        eeUnlockMemory = 10,
        eeLockMemory = 11,
        eeReadMemory = 12,
    }

    /// <summary>
    /// Interface that code creates with new; CoClass maps that creation onto cGarroRioClass. It
    /// shares its Guid with _cGarroRio so both name the same COM interface.
    /// </summary>
    [System.Runtime.InteropServices.CoClass(typeof(GARRORIO.cGarroRioClass))]
    [System.Runtime.InteropServices.Guid("FDD661E8-F3BD-4BB1-B313-16C6D218A3B6")]
    [System.Runtime.InteropServices.ComImport()]
    public interface cGarroRio : GARRORIO._cGarroRio
    {
    }

    /// <summary>
    /// Default incoming interface of the component. Every method is called by DispId, so the ids
    /// here must stay in step with those on cGarroRioClass.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(((System.Int16)(4304)))]
    [System.Runtime.InteropServices.Guid("FDD661E8-F3BD-4BB1-B313-16C6D218A3B6")]
    [System.Runtime.InteropServices.ComImport()]
    public interface _cGarroRio
    {
        /// <summary>
        /// Returns a BStr string and also takes its argument by ref, so the value held in
        /// CRC_String after the call may differ from what was passed in. The same DispId appears on
        /// cGarroRioClass.CRC_16, and the two must stay equal for calls through either type to
        /// reach the same member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CRC_16([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string CRC_String);

        /// <summary>
        /// SpecialName with a get_ prefix marks this as the getter of a parameterized COM property,
        /// and its DispId falls outside the numbering used by the methods around it. No C# property
        /// is declared for it in this file, so callers invoke it as a method by this exact name,
        /// passing the string by ref.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispId(1745027072)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string get_lfConvertirTxtAHex([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrString);

        /// <summary>
        /// Returns nothing and takes no arguments. In this file the only path by which the
        /// component sends data back to the caller without a return value is the peRespuesta event,
        /// so a caller expecting a result has to subscribe before calling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809350)]
        void pfSingleRead();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809351)]
        void pfFirmwareVersion();

        /// <summary>
        /// Returns nothing, like pfSingleRead. The eeMultiTag value exists in eTipoRespuesta, but
        /// the code here does not tie any method to any particular enum value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809352)]
        void pfMultiRead();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809353)]
        void pfSingleTTSRead();

        /// <summary>
        /// Neither this nor the power methods that follow take arguments or return data. The order
        /// in which the component expects them to be called is not stated by anything in this file.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809354)]
        void pfStop();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809355)]
        void pfRFPowerON();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        void pfRFPowerOFF();

        /// <summary>
        /// pbolSerial is the only required argument. When a C# caller leaves out the optional ones,
        /// pintPuerto becomes 1 and pstrBaudrate becomes "9600" from their DefaultParameterValue
        /// attributes. pstrIP carries Optional without a default value. All four are ref, so the
        /// component may write values back into the caller's variables.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809357)]
        void pfConectar([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool pbolSerial, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(((System.Int16)(1)))] ref short pintPuerto, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr), System.Runtime.InteropServices.DefaultParameterValue("9600")] ref string pstrBaudrate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrIP);

        /// <summary>
        /// Takes no arguments. Nothing in this file records whether a connection is open, so any
        /// check on that has to happen inside the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809358)]
        void pfDesconectar();

        /// <summary>
        /// Takes the same pair of values that peRespuesta delivers: a response kind and a BStr
        /// string, both by ref. Its parameter names differ from those on peRespuesta, but the types
        /// and their order match.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809359)]
        void pfGenerarEvento([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref GARRORIO.eTipoRespuesta pintTipoRespuesta, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrTag);

        /// <summary>
        /// Takes a byte but returns an Int16, while RShift takes and returns Int16. Callers have to
        /// convert their value to the right width for each one. Both arguments are ref, so the
        /// component can change the caller's variables as well as return a result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809362)]
        System.Int16 LShift([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref byte iVariable, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iNumbits);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809363)]
        System.Int16 RShift([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iVariable, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iNumbits);

        /// <summary>
        /// Works on strings, unlike LShift and RShift. The result comes back as the BStr return
        /// value, and the argument is also passed by ref.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809364)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ShiftData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrByte);

        /// <summary>
        /// The bool travels as a COM VARIANT_BOOL on this dispatch interface, and pstrTag is a
        /// BStr. Both are ref, so their values after the call come from the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809367)]
        void pfWriteID([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool pbolLongSize, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrTag);

        /// <summary>
        /// The bank id is a signed 16-bit value, so only -32768 to 32767 can be passed. The same
        /// limit applies to every Int16 address and count in the memory methods below.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809368)]
        void pfReadBlockData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID);

        /// <summary>
        /// Bank, start word and word count are all ref Int16. A read that needs more words than
        /// Int16 can hold cannot be asked for in a single call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809369)]
        void pfReadMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordAddress, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordCount);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809370)]
        void pfWriteUserData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrUserData);

        /// <summary>
        /// Parameter order here is bank, data, address. This differs from pfReadMemory, where the
        /// address comes right after the bank, so arguments must follow each signature separately.
        /// The name pWordAddres is spelled as it stands.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809371)]
        void pfWriteMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrUserData, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordAddres);

        /// <summary>
        /// Takes an access code as a BStr and a location as Int16, both by ref.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        void pfUnlockMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrAccessCode, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pintMemoryLocation);
    }

    [System.Runtime.InteropServices.TypeLibType(((System.Int16)(2)))]
    [System.Runtime.InteropServices.ClassInterface(((System.Int16)(0)))]
    [System.Runtime.InteropServices.Guid("AF86DA8C-AAF3-4553-97A2-14547C2C68EE")]
    [System.Runtime.InteropServices.ComSourceInterfaces("GARRORIO.__cGarroRio\0\0")]
    [System.Runtime.InteropServices.ComImport()]
    public class cGarroRioClass : object, _cGarroRio, cGarroRio, __cGarroRio_Event
    {
        /// <summary>
        /// Each extern member below repeats, with the same DispId, marshaling and signature, a
        /// member of _cGarroRio. Changing one side without the other makes calls through the two
        /// types disagree.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809349)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string CRC_16([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string CRC_String);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.InteropServices.DispId(1745027072)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string get_lfConvertirTxtAHex([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrString);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809350)]
        public virtual extern void pfSingleRead();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809351)]
        public virtual extern void pfFirmwareVersion();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809352)]
        public virtual extern void pfMultiRead();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809353)]
        public virtual extern void pfSingleTTSRead();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809354)]
        public virtual extern void pfStop();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809355)]
        public virtual extern void pfRFPowerON();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809356)]
        public virtual extern void pfRFPowerOFF();

        /// <summary>
        /// Same optional defaults as the interface declaration, 1 and "9600". They apply when
        /// callers use this class type directly, so they must match the interface if both are used.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809357)]
        public virtual extern void pfConectar([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool pbolSerial, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.DefaultParameterValue(((System.Int16)(1)))] ref short pintPuerto, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr), System.Runtime.InteropServices.DefaultParameterValue("9600")] ref string pstrBaudrate, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrIP);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809358)]
        public virtual extern void pfDesconectar();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809359)]
        public virtual extern void pfGenerarEvento([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref GARRORIO.eTipoRespuesta pintTipoRespuesta, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrTag);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809362)]
        public virtual extern System.Int16 LShift([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref byte iVariable, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iNumbits);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809363)]
        public virtual extern System.Int16 RShift([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iVariable, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref short iNumbits);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809364)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ShiftData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrByte);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809367)]
        public virtual extern void pfWriteID([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref bool pbolLongSize, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrTag);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809368)]
        public virtual extern void pfReadBlockData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809369)]
        public virtual extern void pfReadMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordAddress, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordCount);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809370)]
        public virtual extern void pfWriteUserData([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrUserData);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809371)]
        public virtual extern void pfWriteMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pMemoryBankID, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrUserData, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pWordAddres);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809372)]
        public virtual extern void pfUnlockMemory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrAccessCode, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref System.Int16 pintMemoryLocation);

        /// <summary>
        /// Attaching or removing a handler here is carried out by __cGarroRio_EventProvider, named
        /// in the ComEventInterface attribute, and not by a field in this class.
        /// </summary>
        public virtual extern event GARRORIO.__cGarroRio_peRespuestaEventHandler peRespuesta;
    }

    /// <summary>
    /// Signature mirrors __cGarroRio.peRespuesta exactly, including ref and BStr marshaling, so the
    /// sink can pass both arguments through unchanged. ComVisible(false) keeps the delegate type
    /// itself out of what COM sees.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __cGarroRio_peRespuestaEventHandler([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref GARRORIO.eTipoRespuesta pintRespuesta, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrDato);

    /// <summary>
    /// ComEventInterface links this event interface to the source interface and the event provider
    /// that implements it for attached handlers.
    /// </summary>
    [System.Runtime.InteropServices.ComEventInterface(typeof(GARRORIO.__cGarroRio), typeof(GARRORIO.__cGarroRio_EventProvider))]
    public interface __cGarroRio_Event
    {
        /// <summary>
        /// Handlers attached here receive the kind and string that the component passes to
        /// __cGarroRio.peRespuesta.
        /// </summary>
        event GARRORIO.__cGarroRio_peRespuestaEventHandler peRespuesta;
    }

    /// <summary>
    /// Object that the component calls back into. It implements __cGarroRio, so a peRespuesta call
    /// on it reaches the method below, which forwards to whatever delegate has been stored in it.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(((System.Int16)(0)))]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class __cGarroRio_SinkHelper : GARRORIO.__cGarroRio
    {
        /// <summary>
        /// Public so that code outside this class can set it. While it is null, incoming callbacks
        /// are dropped.
        /// </summary>
        public __cGarroRio_peRespuestaEventHandler m_peRespuestaDelegate;

        /// <summary>
        /// Starts at 0, and no code in this file changes it. It is public so that the code holding
        /// the helper can store a value in it and read it back later.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only code in this assembly can create a sink. Both fields start empty, and
        /// a new sink ignores callbacks until a delegate is assigned.
        /// </summary>
        internal __cGarroRio_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_peRespuestaDelegate = null;
        }

        /// <summary>
        /// Passes both values to the delegate by ref, so any change the handler makes to the kind
        /// or the string is written back to the component's copies when this method returns.
        /// </summary>
        public void peRespuesta([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref GARRORIO.eTipoRespuesta pintRespuesta, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out][System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string pstrDato)
        {
            // With no delegate stored, the call does nothing and both ref values go back to the
            // component unchanged.
            if ((this.m_peRespuestaDelegate != null))
            {
                this.m_peRespuestaDelegate(ref pintRespuesta, ref pstrDato);
                // The return ends the call right after the single delegate invocation.
                return;
            }
        }
    }
}
#pragma warning restore 1591
