/*
 * Declares five enumerations for baud rate, port, error result, device state and protocol choice,
 * each tagged with a fixed Guid attribute from System.Runtime.InteropServices. No member has an
 * explicit value, so each takes its position counting from zero.
 */
namespace TorvaLix
{
    using System.Runtime.InteropServices;

    [Guid("2995AD92-4680-4724-9E3B-A91570118ECC")]
    public enum TxBaudRate
    {
        /// <summary>
        /// br1200 is 0 and each later rate adds one, so br115200 is 7; reordering members shifts
        /// every following value.
        /// </summary>
        br1200,
        br2400,
        br4800,
        br9600,
        br19200,
        br38400,
        br57600,
        br115200
    }

    [Guid("3FCB64AB-44C4-4BED-A17D-15B11585219F")]
    public enum TxCommPort
    {
        Com1,
        Com2,
        Com3,
        Com4,
        Com5,
        Com6,
        Com7,
        Com8,
        Com9,
        Com10,
        Com11,
        Com12,
        Com13,
        Com14,
        Com15,
        Com16,
        /// <summary>
        /// Com1 is 0, so Com16 is 15 and USB is 16.
        /// </summary>
        USB
    }

    [Guid("83F774D5-B8A2-46EF-95ED-2D8C59DD91BC")]
    public enum TxErrorType
    {
        /// <summary>
        /// EFP_Success is 0, so an unset TxErrorType reads as success.
        /// </summary>
        EFP_Success,
        EFP_E_ComInUse,
        EFP_E_InvalidCom,
        EFP_E_ComAlreadyOpen,
        EFP_E_ComAlreadyClose,
        EFP_E_BadInitialization,
        EFP_E_ComClose,
        EFP_E_MaxDataLengthReached,
        EFP_E_InvalidDataInField,
        EFP_E_OperationInProgress,
        EFP_E_WriteError,
        EFP_E_ReadTimeOut,
        EFP_E_NackReceived,
        EFP_E_InvalidIndex
    }

    [Guid("F0D4971A-9CA5-4362-B553-CAF0F18AB8C6")]
    public enum TxFiscalState
    {
        EFP_S_Close,
        EFP_S_Idle,
        EFP_S_Busy
    }

    [Guid("AF63F51A-472E-49EB-8F8B-CF32D4B08607")]
    public enum TxProtocolType
    {
        protocol_Compatible,
        protocol_Extended
    }
}
