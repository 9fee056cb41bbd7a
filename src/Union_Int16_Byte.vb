' Overlays one 16-bit value as unsigned, signed and two byte fields sharing memory, so writing any
' one field reinterprets it through the others.
Option Strict On
Option Explicit On

'########################################################################################################################
'#  Union_Int16_Byte                                                                                                    #
'#                                                                                                                      #
'#  Edit to allow conversion between ushort & int & short to allow correct bitwise operations                           #
'########################################################################################################################
<Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Explicit)>
Structure Union_Int16_Byte
	<Runtime.InteropServices.FieldOffset(0)> Public uInt16 As UShort
	<Runtime.InteropServices.FieldOffset(0)> Public Int16 As Int16
	''' <summary>
	''' Byte0 holds the low byte and Byte1 the high byte on little-endian platforms.
	''' </summary>
	<Runtime.InteropServices.FieldOffset(0)> Public Byte0 As Byte
	<Runtime.InteropServices.FieldOffset(1)> Public Byte1 As Byte

	Public Property Int32() As Integer
		Get
			' Widens the unsigned view, so after Int16 = -1 this returns 65535, and results always
			' lie in 0 to 65535.
			Return uInt16
		End Get
		Set(ByVal Value As Integer)
			' Values outside 0 to 65535 raise an OverflowException under default overflow checking
			' rather than wrapping.
			uInt16 = CUShort(Value)
		End Set
	End Property
End Structure
