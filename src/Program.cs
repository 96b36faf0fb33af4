/*
 * Exercises a 16-channel digital I/O device through native calls from a console prompt. Main opens
 * the device on port 0, then repeats a cycle: write a fixed output pattern, read the inputs and
 * print every channel as On or Off. The cycle ends on the ESC key, after which the device handle
 * is released. Keypresses from the C runtime's _getch pace each step.
 */
using System;
using System.Runtime.InteropServices;

namespace Sys
{
	public class Program
	{
		/// <summary>
		/// _getch blocks until a single key is pressed, without echoing it, and returns that key's
		/// code. Here it serves both as a pause and as the source of the loop command.
		/// </summary>
		[ DllImport("msvcrt.dll") ]
		public static extern int _getch ( );

		[ DllImport("msvcrt.dll") ]
		public static extern int _kbhit();

		//---------- Main ----------
		private static void Main(string[] args)
		{
			// A new IntPtr is zero. It is overwritten by the handle from CreateDevice, which every
			// later device call takes.
			IntPtr     hDevice     = new IntPtr();
			int        w_iPortNo   = 0;
			// The arrays hold one byte per channel, indexed 0 to 15. A channel prints as On only
			// when its byte equals exactly 1; any other value prints as Off.
			Byte[]     DI_Bytes    = new Byte[16];
			Byte[]     DO_Bytes    = new Byte[16];
			int        Cmd;
     
			//===== 設定您要操作的USB-2817設備代碼, (雛設為: 0) =====
			w_iPortNo = 0;

			//===== 對USB-2817控制卡作初始化, 此函數會回傳給控制卡使用的控制代碼, 以供操控使用 =====
			hDevice = USB2817.USB2817_CreateDevice(w_iPortNo);
			// A handle of -1 means the device could not be opened. The keypress keeps the message
			// visible before Main returns, and nothing is released on this path.
			if (hDevice == (IntPtr)(-1))
			{ 
				System.Console.Write("CreateDevice Error....");
				_getch(); 
				return; 
			}
			// Even channels get 0 and odd channels get 1, so DO0 prints Off, DO1 On, DO2 Off, and
			// so on. The pattern is set once and sent unchanged on every pass.
			DO_Bytes[0] = 0;
			DO_Bytes[1] = 1;
			DO_Bytes[2] = 0;
			DO_Bytes[3] = 1;
			DO_Bytes[4] = 0;
			DO_Bytes[5] = 1;
			DO_Bytes[6] = 0;
			DO_Bytes[7] = 1;
			DO_Bytes[8] = 0;
			DO_Bytes[9] = 1;
			DO_Bytes[10] = 0;
			DO_Bytes[11] = 1;
			DO_Bytes[12] = 0;
			DO_Bytes[13] = 1;
			DO_Bytes[14] = 0;
			DO_Bytes[15] = 1;
			do	//循環執行區
			{
				//===== 設定USB-2817所有數位輸出通道準位 =====                
				System.Console.Write("Press any key to set DO\n\n");
				_getch();
				// A result of zero or less counts as failure. After the message and a keypress,
				// the pass still continues and prints the pattern from DO_Bytes.
				if (USB2817.USB2817_SetDeviceDO(hDevice, DO_Bytes) <= 0)
				{ 
					System.Console.Write("SetDeviceDO Error.....");_getch(); 
				}
				// These lines report what was requested in the local array, not a state read back
				// from the device.
				if(DO_Bytes[0]==1) {System.Console.Write("DO0 = On\n");} else {System.Console.Write("DO0 = Off\n");}
				if(DO_Bytes[1]==1) {System.Console.Write("DO1 = On\n");} else {System.Console.Write("DO1 = Off\n");}
				if(DO_Bytes[2]==1) {System.Console.Write("DO2 = On\n");} else {System.Console.Write("DO2 = Off\n");}
				if(DO_Bytes[3]==1) {System.Console.Write("DO3 = On\n");} else {System.Console.Write("DO3 = Off\n");}
				if(DO_Bytes[4]==1) {System.Console.Write("DO4 = On\n");} else {System.Console.Write("DO4 = Off\n");}
				if(DO_Bytes[5]==1) {System.Console.Write("DO5 = On\n");} else {System.Console.Write("DO5 = Off\n");}
				if(DO_Bytes[6]==1) {System.Console.Write("DO6 = On\n");} else {System.Console.Write("DO6 = Off\n");}
				if(DO_Bytes[7]==1) {System.Console.Write("DO7 = On\n");} else {System.Console.Write("DO7 = Off\n");}
				if(DO_Bytes[8]==1) {System.Console.Write("DO8 = On\n");} else {System.Console.Write("DO8 = Off\n");}
				if(DO_Bytes[9]==1) {System.Console.Write("DO9 = On\n");} else {System.Console.Write("DO9 = Off\n");}
				if(DO_Bytes[10]==1) {System.Console.Write("DO10 = On\n");} else {System.Console.Write("DO10 = Off\n");}
				if(DO_Bytes[11]==1) {System.Console.Write("DO11 = On\n");} else {System.Console.Write("DO11 = Off\n");}
				if(DO_Bytes[12]==1) {System.Console.Write("DO12 = On\n");} else {System.Console.Write("DO12 = Off\n");}
				if(DO_Bytes[13]==1) {System.Console.Write("DO13 = On\n");} else {System.Console.Write("DO13 = Off\n");}
				if(DO_Bytes[14]==1) {System.Console.Write("DO14 = On\n");} else {System.Console.Write("DO14 = Off\n");}
				if(DO_Bytes[15]==1) {System.Console.Write("DO15 = On\n");} else {System.Console.Write("DO15 = Off\n");}
				System.Console.Write("\n");

				//===== 取得USB-2817所有數位輸入通道準位 =====
				System.Console.Write("Press any key to get DI\n\n");
				_getch();
				// If the read fails, DI_Bytes keeps the previous pass's values, or all zeros on
				// the first pass, and those values are what gets printed.
				if (USB2817.USB2817_GetDeviceDI(hDevice, DI_Bytes) <= 0)
				{ 
					System.Console.Write("GetDeviceDI Error......");_getch(); 
				}
				if(DI_Bytes[0]==1) {System.Console.Write("DI0 = On\n");} else {System.Console.Write("DI0 = Off\n");}
				if(DI_Bytes[1]==1) {System.Console.Write("DI1 = On\n");} else {System.Console.Write("DI1 = Off\n");}
				if(DI_Bytes[2]==1) {System.Console.Write("DI2 = On\n");} else {System.Console.Write("DI2 = Off\n");}
				if(DI_Bytes[3]==1) {System.Console.Write("DI3 = On\n");} else {System.Console.Write("DI3 = Off\n");}
				if(DI_Bytes[4]==1) {System.Console.Write("DI4 = On\n");} else {System.Console.Write("DI4 = Off\n");}
				if(DI_Bytes[5]==1) {System.Console.Write("DI5 = On\n");} else {System.Console.Write("DI5 = Off\n");}
				if(DI_Bytes[6]==1) {System.Console.Write("DI6 = On\n");} else {System.Console.Write("DI6 = Off\n");}
				if(DI_Bytes[7]==1) {System.Console.Write("DI7 = On\n");} else {System.Console.Write("DI7 = Off\n");}
				if(DI_Bytes[8]==1) {System.Console.Write("DI8 = On\n");} else {System.Console.Write("DI8 = Off\n");}
				if(DI_Bytes[9]==1) {System.Console.Write("DI9 = On\n");} else {System.Console.Write("DI9 = Off\n");}
				if(DI_Bytes[10]==1) {System.Console.Write("DI10 = On\n");} else {System.Console.Write("DI10 = Off\n");}
				if(DI_Bytes[11]==1) {System.Console.Write("DI11 = On\n");} else {System.Console.Write("DI11 = Off\n");}
				if(DI_Bytes[12]==1) {System.Console.Write("DI12 = On\n");} else {System.Console.Write("DI12 = Off\n");}
				if(DI_Bytes[13]==1) {System.Console.Write("DI13 = On\n");} else {System.Console.Write("DI13 = Off\n");}
				if(DI_Bytes[14]==1) {System.Console.Write("DI14 = On\n");} else {System.Console.Write("DI14 = Off\n");}
				if(DI_Bytes[15]==1) {System.Console.Write("DI15 = On\n");} else {System.Console.Write("DI15 = Off\n");}
				System.Console.Write("\n");

				//===== 訊息提示 =====
				_getch();
                // A keypress has already been consumed before this prompt appears. The user
                // presses once to see it, and the next key decides whether the loop repeats.
                System.Console.WriteLine("Press any to continue, ESC to quit\n");

				//===== 取得使用者指令 =====
				Cmd = _getch();
			}while(Cmd != 27);	//'ESC' (循環執行區結束)
			
			//===== 放掉 USB-2817 控制代碼, 切斷模組連線, 以及釋放記憶體 =====
			USB2817.USB2817_ReleaseDevice(hDevice);            
		}//----- Main END -----
	}
}
