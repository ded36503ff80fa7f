/*
 * Declares managed bindings for the native library PXI8305.DLL: named int constants, two structs
 * that are marshalled by value, and static extern methods that reach the library through P/Invoke.
 * No managed logic runs here. Each method forwards its arguments to the native export of the same
 * name and returns that export's result unchanged. Handles travel as IntPtr: PXI8305_CreateDevice
 * returns the type the hDevice parameters take, PXI8305_CreateFileObject returns the type the
 * hFileObject parameters take, and PXI8305_CreateSystemEvent returns the type InitDeviceIntAD
 * takes as hEvent. The marshaller relies only on the declared field order and parameter types, so
 * these must stay in step with the native side.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace Sys
{
    /// <summary>
    /// Every member is a const, a nested struct or a static extern, so callers use it as
    /// PXI8305.Name and never need an instance.
    /// </summary>
    public class PXI8305
    {
        #region const
        /// <summary>
        /// Each group of constants is marked by the word after the PXI8305_ prefix and numbered
        /// upward from 0. They are plain ints, so the compiler will not stop a value from one group
        /// being passed where another group is expected.
        /// </summary>
        public const int PXI8305_ADMODE_SEQUENCE = 0;
        public const int PXI8305_ADMODE_GROUP = 1;
        public const int PXI8305_INPUT_N10000_P10000mV = 0;
        public const int PXI8305_INPUT_N5000_P5000mV = 1;
        public const int PXI8305_INPUT_N2500_P2500mV = 2;
        public const int PXI8305_INPUT_0_P10000mV = 3;
        public const int PXI8305_GAINS_1MULT = 0;
        public const int PXI8305_GAINS_2MULT = 1;
        public const int PXI8305_GAINS_4MULT = 2;
        public const int PXI8305_GAINS_8MULT = 3;
        public const int PXI8305_TRIGMODE_SOFT = 0;
        public const int PXI8305_TRIGMODE_POST = 1;
        public const int PXI8305_TRIGTYPE_EDGE = 0;
        public const int PXI8305_TRIGTYPE_PULSE = 1;
        public const int PXI8305_TRIGDIR_NEGATIVE = 0;
        public const int PXI8305_TRIGDIR_POSITIVE = 1;
        public const int PXI8305_TRIGDIR_POSIT_NEGAT = 2;
        public const int PXI8305_CLOCKSRC_IN = 0;
        public const int PXI8305_CLOCKSRC_OUT = 1;
        public const int PXI8305_CLOCKOUT_DISABLE = 0;
        public const int PXI8305_CLOCKOUT_ENABLE = 1;
        public const int PXI8305_OUTCLOCKSRC_CLKIN = 0;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER0 = 1;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER1 = 2;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER2 = 3;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER3 = 4;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER4 = 5;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER5 = 6;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER6 = 7;
        public const int PXI8305_OUTCLOCKSRC_TRIGGER7 = 8;
        public const int PXI8305_GNDMODE_SE = 0;
        public const int PXI8305_GNDMODE_DI = 1;
        public const int PXI8305_OUTPUT_0_P5000mV = 0;
        public const int PXI8305_OUTPUT_0_P10000mV = 1;
        public const int PXI8305_OUTPUT_0_P10800mV = 2;
        public const int PXI8305_OUTPUT_N5000_P5000mV = 3;
        public const int PXI8305_OUTPUT_N10000_P10000mV = 4;
        public const int PXI8305_OUTPUT_N10800_P10800mV = 5;
        public const int PXI8305_GATEMODE_POSITIVE_0 = 0;
        public const int PXI8305_GATEMODE_RISING_1 = 1;
        public const int PXI8305_GATEMODE_POSITIVE_2 = 2;
        public const int PXI8305_GATEMODE_POSITIVE_3 = 3;
        public const int PXI8305_GATEMODE_POSITIVE_4 = 4;
        public const int PXI8305_GATEMODE_RISING_5 = 5;
        /// <summary>
        /// Write, ReadWrite, Create and typeText each occupy a distinct bit, so combining them with
        /// | keeps each one recoverable. Read is 0, so it adds no bit: 0x1000 | 0 is still 0x1000,
        /// and Read can only be told apart by the absence of Write and ReadWrite.
        /// </summary>
        public const int PXI8305_modeRead = 0; 
        public const int PXI8305_modeWrite = 0x1; 
        public const int PXI8305_modeReadWrite = 0x2; 
        public const int PXI8305_modeCreate = 0x1000; 
        public const int PXI8305_typeText = 0x4000;
        /// <summary>
        /// Each length doubles the previous one, from 1024 up to 32768, so all six are powers of
        /// two.
        /// </summary>
        public const int FIFO_IDT7202_LENGTH = 1024;    
        public const int FIFO_IDT7203_LENGTH = 2048;   
        public const int FIFO_IDT7204_LENGTH = 4096;  
        public const int FIFO_IDT7205_LENGTH = 8192;    
        public const int FIFO_IDT7206_LENGTH = 16384;  
        public const int FIFO_IDT7207_LENGTH = 32768;  
        /// <summary>
        /// 8 * 1024 = 8192 matches FIFO_IDT7205_LENGTH, and the half length 4 * 1024 = 4096 is
        /// exactly half of it. A change to one of these values needs the matching change to the
        /// other.
        /// </summary>
        public const int AD_FIFO_FULL_LENGTH = (8 * 1024);   
        public const int AD_FIFO_HALF_LENGTH = (4 * 1024); 
        /// <summary>
        /// These are plain int values, the same type as the RegisterID parameter of
        /// PXI8305_GetDeviceAddr.
        /// </summary>
        public const int PXI8305_REG_MEM_PLXCHIP = 0; 
        public const int PXI8305_REG_IO_PLXCHIP = 1;    
        #endregion
        #region struct

        /// <summary>
        /// A C# struct defaults to sequential layout, so its sixteen int fields marshal in
        /// declaration order as a 64-byte block. Reordering, adding or removing a field shifts
        /// every later field on the native side. The struct is passed by ref, so Init, Save, Load
        /// and Reset calls all receive a pointer to the caller's copy, and any field the native
        /// side writes becomes visible to the caller afterwards.
        /// </summary>
        public struct PXI8305_PARA_AD
        {
            public int ADMode; 
            public int FirstChannel; 
            public int LastChannel; 
            public int Frequency; 
            public int GroupInterval; 
            public int LoopsOfGroup; 
            public int Gains; 
            public int InputRange; 
            public int TriggerMode; 
            public int TriggerType; 
            public int TriggerDir;
            public int ClockSource; 
            /// <summary>
            /// The b-prefixed fields are int like every other field. This keeps the struct
            /// blittable, so it can be pinned and passed without conversion.
            /// </summary>
            public int bClockOutput; 
            public int bPXIClockSourceDir; 
            public int PXIClockSource; 
            public int GroundingMode; 
        }
        /// <summary>
        /// Three sequential ints, 12 bytes in all. PXI8305_GetDevStatusProAD receives it by ref, so
        /// the caller's instance is where the native side's answer lands.
        /// </summary>
        public struct PXI8305_STATUS_AD
        {
            public int bNotEmpty; 
            public int bHalf;
            public int bOverflow; 
        }
        #endregion
        #region dll function
        /// <summary>
        /// With no further DllImport settings, the library is located by file name on the first
        /// call, not at class load. A missing DLL or entry point therefore throws at that first
        /// call. Strings marshal as ANSI, and the calling convention is the platform default.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern IntPtr PXI8305_CreateDevice(int DeviceLgcID); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDeviceCount(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDeviceCurrentID(IntPtr hDevice, ref int DeviceLgcID, ref int DevicePhysID); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ListDeviceDlg(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReleaseDevice(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_InitDeviceProAD(IntPtr hDevice, ref PXI8305_PARA_AD pADPara); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_StartDeviceProAD(IntPtr hDevice); 
        /// <summary>
        /// Passing ref buffer[i] hands the native side a pointer to that element and nothing else.
        /// The array must hold at least nReadSizeWords elements from index i onward, because no
        /// length travels with the pointer.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReadDeviceProAD_Npt(IntPtr hDevice, ref ushort ADBuffer, int nReadSizeWords, ref int nRetSizeWords);

        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDevStatusProAD(IntPtr hDevice, ref PXI8305_STATUS_AD pADStatus);

        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReadDeviceProAD_Half(IntPtr hDevice, ref ushort ADBuffer,
        int nReadSizeWords, ref int nRetSizeWords);

        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_StopDeviceProAD(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReleaseDeviceProAD(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_InitDeviceIntAD(IntPtr hDevice, IntPtr hEvent, int nFifoHalfLength, ref PXI8305_PARA_AD pADPara); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_StartDeviceIntAD(IntPtr hDevice); 
        /// <summary>
        /// Unlike the ProAD read methods, this one returns uint, so callers comparing its result
        /// must use an unsigned type.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_ReadDeviceIntAD(IntPtr hDevice, ref ushort pADBuffer,int nReadSizeWords, ref int nRetSizeWords); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_StopDeviceIntAD(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReleaseDeviceIntAD(IntPtr hDevice); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_SaveParaAD(IntPtr hDevice, ref PXI8305_PARA_AD pADPara); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_LoadParaAD(IntPtr hDevice, ref PXI8305_PARA_AD pADPara); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ResetParaAD(IntPtr hDevice, ref PXI8305_PARA_AD pADPara); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WriteDeviceDA(IntPtr hDevice,int OutputRange, ushort nDAData,int nDAChannel);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_SetDeviceCNT(IntPtr hDevice, uint ContrlMode, uint CNTVal, uint ulChannel); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDeviceCNT(IntPtr hDevice, ref uint pCNTVal, uint ulChannel); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDeviceAddr(IntPtr hDevice, ref uint LinearAddr, ref uint PhysAddr, int RegisterID); 
        /// <summary>
        /// A uint[] is blittable and is pinned for the call, so values the native side writes into
        /// it show up in the managed array. It must be allocated with enough elements beforehand.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDeviceBar(IntPtr hDevice, uint[] pulPCIBar); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDevVersion(IntPtr hDevice, ref uint pulFmwVersion, ref uint pulDriverVersion); 
        /// <summary>
        /// LinearAddr has the same name and uint type as the ref argument that
        /// PXI8305_GetDeviceAddr fills, and OffsetBytes is a byte offset added on top of it.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WriteRegisterByte(IntPtr hDevice, uint LinearAddr, uint OffsetBytes,byte Value);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WriteRegisterWord(IntPtr hDevice, uint LinearAddr, uint OffsetBytes,ushort Value);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WriteRegisterULong(IntPtr hDevice, uint LinearAddr, uint OffsetBytes,uint Value);
        [DllImport("PXI8305.DLL")]
        public static extern byte PXI8305_ReadRegisterByte(IntPtr hDevice, uint LinearAddr, uint OffsetBytes);
        [DllImport("PXI8305.DLL")]
        public static extern ushort PXI8305_ReadRegisterWord(IntPtr hDevice, uint LinearAddr, uint OffsetBytes); 
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_ReadRegisterULong(IntPtr hDevice, uint LinearAddr, uint OffsetBytes); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WritePortByte(IntPtr hDevice, uint nPort, byte Value); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WritePortWord(IntPtr hDevice, uint nPort, ushort Value); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WritePortULong(IntPtr hDevice, uint nPort, uint Value);
        [DllImport("PXI8305.DLL")]
        public static extern byte PXI8305_ReadPortByte(IntPtr hDevice, uint nPort);
        [DllImport("PXI8305.DLL")]
        public static extern ushort PXI8305_ReadPortWord(IntPtr hDevice, uint nPort); 
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_ReadPortULong(IntPtr hDevice, uint nPort);
        [DllImport("PXI8305.DLL")]
        public static extern IntPtr PXI8305_CreateFileObject(IntPtr hDevice, String strFileName, int Mode); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_WriteFile(IntPtr hFileObject, ref ushort pDataBuffer, int nWriteSizeBytes); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReadFile(IntPtr hFileObject, ref ushort pDataBuffer, int OffsetBytes,  int nReadSizeBytes); 
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_SetFileOffset(IntPtr hFileObject, int nOffsetBytes);
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_GetFileLength(IntPtr hFileObject);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReleaseFile(IntPtr hFileObject);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_GetDiskFreeBytes(String strDiskName);
        [DllImport("PXI8305.DLL")]
        public static extern IntPtr PXI8305_CreateSystemEvent();
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_ReleaseSystemEvent(IntPtr hEvent);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_SaveParaInt(IntPtr hDevice, String strParaName,int nValue);
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_LoadParaInt(IntPtr hDevice, String strParaName, int nDefaultVal);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_SaveParaString(IntPtr hDevice, String strParaName, String strParaVal);
        /// <summary>
        /// The native side writes into strParaVal, so the StringBuilder must have its Capacity set
        /// large enough before the call. The marshaller only provides a buffer of that capacity.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_LoadParaString(IntPtr hDevice, String strParaName, StringBuilder strParaVal, String strDefaultVal);
        /// <summary>
        /// strErrorMsg follows the same rule: allocate the StringBuilder with enough capacity
        /// before calling, because the native side writes the message text into it.
        /// </summary>
        [DllImport("PXI8305.DLL")]
        public static extern uint PXI8305_GetLastErrorEx(String strFuncName, StringBuilder strErrorMsg);
        [DllImport("PXI8305.DLL")]
        public static extern int PXI8305_RemoveLastErrorEx(String strFuncName); 
        #endregion
    }
}
