using System;
using System.Runtime.InteropServices;       //引用此名字空间以调用Dll文件中的函数（方法）
//*************************************************************************************************
//* [文件操作处理函数汇总（PCI8302.DLL MATLAB接口）：] 
//* PCI8302_WriteFile()     -- 将指定内存区的数据写入已存在（非只读）文件中（紧接末位增加）（模拟量控制数据表）
//* PCI8302_ReadFile()      -- 从已存在的文件中读取指定数量的字节到指定的内存区（模拟量控制数据表、触发控制表）
//* PCI8302_SetFileOffset() -- 设置当前文件指针（常用于文件当前写指针设置和当前读指针设置）
//* PCI8302_GetFileLength() -- 获取文件的长度（常用于读取和写入文件时防止越界）
//*************************************************************************************************

namespace Sys
{
    /// <summary>
    /// PCI8302.cs 的摘要说明。
    /// 本类定义和说明 PCI8302.DLL 中用到的结构体类型、常用常量及DLL函数。
    /// </summary>
    public class PCI8302
    {
        // 常用常量定义
        /// <summary>
        /// 多通道AD采样模式宏定义： 按通道顺序采样 ( chan0, chan1, ..., chanN )。
        /// </summary>
        public const int PCI8302_ADMODE_SEQUENCE = 0;
        /// <summary>
        /// 多通道AD采样模式宏定义： 按组合通道采样 ( chan0, chan1, ..., chanN, chan0, chan1, ...chanN, ... )。
        /// </summary>
		public const int PCI8302_ADMODE_GROUP = 1;
        /// <summary>
        /// 单端极性方式之一：
        /// 将AD输入的模拟量视为双极性， AD信号输入量程：-10000mV ～ +10000mV。
		/// </summary>
        public const int PCI8302_INPUT_N10000_P10000mV = 0;
        /// <summary>
        /// 单端极性方式之一：
        /// 将AD输入的模拟量视为双极性， AD信号输入量程：-5000mV ～ +5000mV。
		/// </summary>
        public const int PCI8302_INPUT_N5000_P5000mV = 1;
        /// <summary>
        /// 单端极性方式之一：
        /// 将AD输入的模拟量视为双极性， AD信号输入量程：-2500mV ～ +2500mV。
		/// </summary>
        public const int PCI8302_INPUT_N2500_P2500mV = 2;
        /// <summary>
        /// 单端极性方式之一：
        /// 将AD输入的模拟量视为单极性， AD信号输入量程：0mV ～ +10000mV。
		/// </summary>
        public const int PCI8302_INPUT_0_P10000mV = 3;
        /// <summary>
        /// 程控增益系数定义之一：1倍增益系数。
		/// </summary>
        public const int PCI8302_GAINS_1MULT = 0;
        /// <summary>
        /// 程控增益系数定义之一：2倍增益系数。
		/// </summary>
        public const int PCI8302_GAINS_2MULT = 1;
        /// <summary>
        /// 程控增益系数定义之一：4倍增益系数。
		/// </summary>
        public const int PCI8302_GAINS_4MULT = 2;
        /// <summary>
        /// 程控增益系数定义之一：8倍增益系数。
		/// </summary>
        public const int PCI8302_GAINS_8MULT = 3;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 0mV ～ +5000mV。
		/// </summary>
        public const int PCI8302_OUTPUT_0_P5000mV = 0;
        /// <summary>
        /// AD启动触发模式定义之一：由软件直接启动AD触发。
		/// </summary>
        public const int PCI8302_TRIGMODE_SOFT = 0;
        /// <summary>
        /// AD启动触发模式定义之一：后触发模式，接收到有效触发信号后才进行启动和采样控制。
		/// </summary>
        public const int PCI8302_TRIGMODE_POST = 1;
        /// <summary>
        /// AD启动触发信号类型定义之一：设置启动信号为边沿触发方式。
		/// </summary>
        public const int PCI8302_TRIGTYPE_EDGE = 0;
        /// <summary>
        /// AD启动触发信号类型定义之一：设置启动信号为脉冲触发方式。
		/// </summary>
        public const int PCI8302_TRIGTYPE_PULSE = 1;
        /// <summary>
        /// AD启动触发信号选择极性定义之一：设置启动触发信号为反极性，即下降沿触发或负脉冲触发。
		/// </summary>
        public const int PCI8302_TRIGDIR_NEGATIVE = 0;
        /// <summary>
        /// AD启动触发信号选择极性定义之一：设置启动触发信号为正极性，即上升沿触发或正脉冲触发。
		/// </summary>
        public const int PCI8302_TRIGDIR_POSITIVE = 1;
        /// <summary>
        /// AD启动触发信号选择极性定义之一：设置启动触发信号为正负双极性，即上升沿和下降沿触发或正脉冲和负脉冲触发。
		/// </summary>
        public const int PCI8302_TRIGDIR_POSIT_NEGAT = 2;
        /// <summary>
        /// AD时钟源选择定于之一：选择AD采样时钟为内部时钟源。
		/// </summary>
        public const int PCI8302_CLOCKSRC_IN = 0;
        /// <summary>
        /// AD时钟源选择定于之一：选择AD采样时钟为外部时钟源。
		/// </summary>
        public const int PCI8302_CLOCKSRC_OUT = 1;
        /// <summary>
        /// 多通道方式下AD时钟输出（CLKOUT的输出（×））定义：禁用时钟输出，时钟从外部源进入PCI8302(设置为从时钟模式)。
		/// </summary>
        public const int PCI8302_CLOCKOUT_DISABLE = 0;
        /// <summary>
        /// 多通道方式下AD时钟输出（CLKOUT的输出（×））定义：使用内部高精度时钟输出，多板同步时设置为主时钟模式。
		/// </summary>
        public const int PCI8302_CLOCKOUT_ENABLE = 1;
        /// <summary>
        /// AD采集通道输入接地模式定义之一：单端输出方式。
		/// </summary>
        public const int PCI8302_GNDMODE_SE = 0;
        /// <summary>
        /// AD采集通道输入接地模式定义之一：差分输入方式。
		/// </summary>
        public const int PCI8302_GNDMODE_DI = 1;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 0mV ～ +10000mV。
        /// </summary>
        public const int PCI8302_OUTPUT_0_P10000mV = 1;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 0mV ～ +10800mV。
        /// </summary>
        public const int PCI8302_OUTPUT_0_P10800mV = 2;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 -5000mV ～ +5000mV。
        /// </summary>
        public const int PCI8302_OUTPUT_N5000_P5000mV = 3;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 -10000mV ～ +10000mV。
        /// </summary>
        public const int PCI8302_OUTPUT_N10000_P10000mV = 4;
        /// <summary>
        /// DA输出范围定义之一：
        /// DA输出范围 -10800mV ～ +10800mV。
        /// </summary>
        public const int PCI8302_OUTPUT_N10800_P10800mV = 5;
        /// <summary>
        /// 将文件以只读方式打开或创建一个新的只读文件（且仅在文件尾部追加新内容）。
		/// </summary>
        public const int PCI8302_modeRead = 0x0000;
        /// <summary>
        /// 将文件以只写方式打开或创建一个新的只写文件（且若文件已经存在则从流文件的起始位置处开始写新内容）。
		/// </summary>
        public const int PCI8302_modeWrite = 0x0001;
        /// <summary>
        /// 将文件以读写方式打开或创建一个新的读写文件（且若文件已经存在则从流文件的起始位置处开始写新内容）。
		/// </summary>
        public const int PCI8302_modeReadWrite = 0x0002;
        /// <summary>
        /// 若指定的文件不存在则自动建立新文件并保留初始数据（若文件已经存在则从流文件的起始位置处开始写入数据），适合常规AD模拟量数据存储。
		/// </summary>
        public const int PCI8302_modeCreate = 0x1000;
        /// <summary>
        /// 表示读取或写入的一行数据是可识别的文本类型信息，适合为FF型触发文件读取状态字、标志字、触发索引、AD触发计数 ID等。
        /// </summary>
        public const int PCI8302_typeText = 0x4000;

        // FIFO深度常量定义
        /// <summary>
        /// IDT7202 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7202_LENGTH = 1024;
        /// <summary>
        /// IDT7203 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7203_LENGTH = 2048;
        /// <summary>
        /// IDT7204 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7204_LENGTH = 4096;
        /// <summary>
        /// IDT7205 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7205_LENGTH = 8192;
        /// <summary>
        /// IDT7206 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7206_LENGTH = 16384;
        /// <summary>
        /// IDT7207 FIFO 深度。
		/// </summary>
        public const int FIFO_IDT7207_LENGTH = 32768;

        /// <summary>
        /// 常规模拟量示波采集存储时所用时基FIFO缓冲器满状态深度。
		/// </summary>
        public const int AD_FIFO_FULL_LENGTH = 16384;
        /// <summary>
        /// 常规模拟量示波采集存储时所用时基FIFO缓冲器半满状态深度。
		/// </summary>
        public const int AD_FIFO_HALF_LENGTH = 8192;
		
        ///<summary>
        ///寄存器ID定义
        ///</summary>
        public const int PCI8302_REG_MEM_PLXCHIP = 0;	//PLX桥（内存映射）
        /// <summary>
        /// Register set IDs are passed as the RegisterID argument of PCI8302_GetDeviceAddr. The
        /// values 0 and 1 must match what the native library expects, so keep them as they are even
        /// if names change.
        /// </summary>
        public const int PCI8302_REG_IO_PLXCHIP = 1;	//PLX桥（IO映射）

        //****************************************************************************
        //* 动作：  创建设备对象
        //* 说明： 	该函数用于在系统中分配一个设备对象
        //*         该对象句柄作为其它函数的特征参数
        //****************************************************************************
        ///<summary>
        ///设备函数：  创建设备对象 
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern IntPtr PCI8302_CreateDevice(int DeviceLgcID); //设备逻辑ID号，多卡同时工作时唯一。（软件指定ID号）


        //****************************************************************************
        //* 动作：  获取设备实际总个数
        //* 说明： 	该函数用于查询当前卡的实际数量
        //*         如果函数返回值为 0 则表示没有找到，非 0 则为实际找到的总个数
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取设备实际总个数 
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern int PCI8302_GetDeviceCount(IntPtr hDevice); //设备对象句柄（调用该函数前必须已调用创建设备）


        //****************************************************************************
        //* 动作： 	获取设备ID号 
        //* 说明： 	该函数用于获取逻辑ID号以及物理ID号
        //*         该两个ID号的含义：当系统带有多卡时用于区分哪一块卡
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取设备ID号 
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDeviceCurrentID(IntPtr hDevice,
                                                                ref int DeviceLgcID, ref int DevicePhysID);


        //****************************************************************************
        //* 动作：  列出设备对话框 
        //* 说明： 	该函数主要用于列出系统中所有该类型的设备
        //*         该对话框将列出当前系统中所有的卡及ID号,通过选择列表框中的条目
        //*         可以区分操作每一块卡
        //****************************************************************************
        ///<summary>
        ///设备函数：  列出设备对话框
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ListDeviceDlg(IntPtr hDevice);



        //****************************************************************************
        //* 动作：  释放设备对象 
        //* 说明： 	该函数用于释放已分配的设备对象（与创建设备对应）
        //*         关闭相关的总线控制资源
        //****************************************************************************
        ///<summary>
        ///设备函数：  释放设备对象
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReleaseDevice(IntPtr hDevice);


        //****************************************************************************
        //* 动作:   设置模拟量采集回放输出时钟频率
        //* 说明:   该函数用于模拟量采集回放输出时钟频率设置
        //****************************************************************************
        ///<summary>
        ///设备函数：  设置模拟量采集回放输出时钟频率
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_SetDevFrequencyAD(
            IntPtr hDevice, //设备对象句柄
            int nFrequency //AD驱动/回放时钟频率 (单位：HZ) （最大值 : 100KHZ  最小值 : 0.1HZ）
        );


        //****************************************************************************
        //* 动作：  初始化模拟量采集回放设备（带附加参数） 
        //* 说明： 	该函数用于初始化模拟量采集回放设备参数
        //*         在进行模拟量采集回放之前必须首先对设备进行初始化
        //*         可以设置是否使用外部触发源及参数,设置是否使用外部时钟驱动源
        //*         驱动是否输出,是否使用多通道间隔延时等。
        //* 函数类型：  模拟量采集回放参数初始化函数
        //****************************************************************************
        ///<summary>
        ///设备函数：  初始化模拟量采集回放设备（带附加参数）
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_InitDeviceProAD(
            IntPtr hDevice,//设备对象句柄
            ref PCI8302_PARA_AD pADPara //AD采集回放参数指针（参见下面的结构定义）
        );

        //PCI8302模拟量采集回放参数结构定义（ADPara）：
        public struct PCI8302_PARA_AD
        {
            /// <summary>
            /// This struct is passed by ref to the native init, save, load and reset calls, and it
            /// uses the default sequential layout. Field order, count and the 32-bit int width
            /// therefore have to match the native structure exactly. Reordering, inserting or
            /// retyping a field would shift every later field the library reads. Mode values are
            /// the PCI8302_ADMODE_* constants.
            /// </summary>
            public int ADMode;	//多通道AD采样模式： 
            //0（PCI8302_ADMODE_SEQUENCE：按通道顺序循环采集（chan0,chan1,...chanN））
            //1（PCI8302_ADMODE_GROUP：按组合通道采集（chan0,chan1,...chanN,chan0,chan1,...chanN...））

            public int FirstChannel;  //	速度较快AD通道起始地址（0 ～ 7）
            /// <summary>
            /// Both channel bounds take 0 to 7, and FirstChannel and LastChannel together select
            /// the scanned channels. Setting LastChannel equal to FirstChannel scans a single
            /// channel.
            /// </summary>
            public int LastChannel;   //	速度较快AD通道终止地址（0 ～ 7）
            /// <summary>
            /// The field is an int, so only whole hertz can be stored here. The 0.1 Hz lower bound
            /// in the comment cannot be reached through this field, and 1 Hz is the smallest
            /// nonzero value. The same applies to the int nFrequency argument of
            /// PCI8302_SetDevFrequencyAD.
            /// </summary>
            public int Frequency;	//某一通道采样驱动时钟 ( 单位：Hz ; 0.1 ～ 100K ）

            /// <summary>
            /// The unit is one hundred-millionth of a second, which is 10 ns per count. For
            /// example, 100 gives a 1 µs gap between groups, and the maximum 655359 gives about
            /// 6.55 ms. A value of 0 means group mode runs at the normal sampling speed with no
            /// extra delay.
            /// </summary>
            public int GroupInterval;	//每组两次采样间最小时间间隔，用于设置组合通道之间延时时间
            //（单位：1/100M秒 ；
            //     取值范围：0 ～ 655359（0,100,200,300,400,...,655359）,如果为0则表示在组合通道状态下使用正常采样速度）

            public int LoopsOfGroup; //函数预留，须置为0
            /// <summary>
            /// Gains holds a code from 0 to 3, not the multiplier itself. For example, 3 selects 8x
            /// gain, and writing 8 here would not request 8x. InputRange, TriggerMode, TriggerType,
            /// TriggerDir, ClockSource, bClockOutput and GroundingMode likewise take the code
            /// values of their PCI8302_* constants.
            /// </summary>
            public int Gains;      //设置程控增益系数：
                                   //0（PCI8302_GAINS_1MULT）
                                   //1（PCI8302_GAINS_2MULT）
                                   //2（PCI8302_GAINS_4MULT）
                                   //3（PCI8302_GAINS_8MULT）
            public int InputRange;//单端寻址方式输入量程：
                                  //0（PCI8302_INPUT_N10000_P10000mV）单端正负10伏
                                  //1（PCI8302_INPUT_N5000_P5000mV）单端正负5伏
                                  //2（PCI8302_INPUT_N2500_P2500mV）单端正负 2.5伏
                                  //3（PCI8302_INPUT_0_P10000mV）单端正10伏
            public int TriggerMode; //设置触发模式：
                                    //0（软件触发：PCI8302_TRIGMODE_SOFT）
                                    //1（后触发延时采样模式：PCI8302_TRIGMODE_POST）
            public int TriggerType; //外部触发信号类型：
                                    //0（PCI8302_TRIGTYPE_EDGE：边沿触发）
                                    //1（PCI8302_TRIGTYPE_PULSE：脉冲触发）

            public int TriggerDir;  //外部触发信号有效极性：
                                    //0（PCI8302_TRIGDIR_NEGATIVE：反极性触发）
                                    //1（PCI8302_TRIGDIR_POSITIVE：正极性触发）
                                    //2（PCI8302_TRIGDIR_POSIT_NEGAT：双极性触发）
            public int ClockSource; //内/外部时钟驱动模式选择（AD采集用）：
                                    //0（PCI8302_CLOCKSRC_IN：内部时钟源）
                                    //1（PCI8302_CLOCKSRC_OUT：外部时钟源）
            public int bClockOutput; //多通道方式下AD时钟输出（CLKOUT×）：
                                     //0（PCI8302_CLOCKOUT_DISABLE：内部AD时钟 CLKOUT× 输出禁止(此时应为被动时钟模式)） 
                                     //1（PCI8302_CLOCKOUT_ENABLE：内部AD时钟 CLKOUT× 输出允许(此时应为主时钟模式)）
            public int GroundingMode; //单端寻址方式信号输入接地方式：
                                      //0（PCI8302_GNDMODE_SE：单端输入）
                                      //1（PCI8302_GNDMODE_DI：差分输入）
        };



        //****************************************************************************
        //* 动作：	设备启动
        //* 说明： 	该函数用于设备启动工作 
        //****************************************************************************
        ///<summary>
        ///设备函数：  驱动设备启动程序工作
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_StartDeviceProAD(IntPtr hDevice); //设备对象句柄

        //****************************************************************************
        //* 动作：	读取模拟量采集数据
        //* 说明：  该函数用于从设备中读取当前转换的模拟数据（实际转换数据量必须小于等于定义的FIFO缓冲器空间长度）
        //****************************************************************************
        ///<summary>
        ///设备函数：  读取模拟量采集数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReadDeviceProAD_Npt(IntPtr hDevice, //设备对象句柄 
            ref ushort ADBuffer, //源数据缓冲区地址
            int nReadSizeWords, //读出缓冲区大小（约定长度：单位（字长）） 
            ref int nRetSizeWords//获取有效数据个数（单位：字长）
        );

        //****************************************************************************
        //* 动作：	获取设备状态
        //* 说明： 	该函数用于查询设备的工作状态
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取设备状态
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDevStatusProAD(IntPtr hDevice,//设备对象句柄
                                                            ref PCI8302_STATUS_AD pADStatus //指向状态结构的指针
        );

        // 模拟量设备运行状态参数结构定义
        public struct PCI8302_STATUS_AD
        {
            /// <summary>
            /// Status flags are 32-bit ints, not bool, so the size matches the native structure
            /// filled by PCI8302_GetDevStatusProAD. Test them against zero rather than comparing
            /// them to 1.
            /// </summary>
            public int bNotEmpty; // FIFO缓冲器非空状态标志
            /// <summary>
            /// Half-full is the level that the half-length constants describe, AD_FIFO_HALF_LENGTH
            /// being 8192 words. A half-length read is meant to be issued once this flag is set.
            /// </summary>
            public int bHalf; // FIFO缓冲器半满状态标志
            /// <summary>
            /// A nonzero value reports that the FIFO overflowed, so samples arriving after it
            /// filled were not held in it. Data read after this point may not be continuous with
            /// earlier reads.
            /// </summary>
            public int bOverflow; // FIFO缓冲器溢出状态标志
        };


        //****************************************************************************
        //* 动作：	读取模拟量采集数据
        //* 说明：  该函数用于从设备中读取当前转换的模拟数据（实际转换数据量最大 ： 8192 或 4096 ）
        //****************************************************************************
        ///<summary>
        ///设备函数：  读取模拟量采集数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReadDeviceProAD_Half(IntPtr hDevice, //设备对象句柄 
            ref ushort ADBuffer, //源数据缓冲区地址
            int nReadSizeWords, //读出缓冲区大小（约定长度：单位（字长）） 
            ref int nRetSizeWords //获取有效数据个数（单位：字长）
        );

        //****************************************************************************
        //* 动作： 	设备停止
        //* 说明： 	该函数用于设备停止工作
        //* 注意： 	由于采用“中断FIFO半满”处理数据方式，
        //*         当AD采样尚未达到FIFO中值（如内存大小）设置时， 应通过本函数停止设备工作
        //****************************************************************************
        ///<summary>
        ///设备函数：  驱动程序停止设备工作
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_StopDeviceProAD(IntPtr hDevice);


        //****************************************************************************
        //* 动作： 	释放设备
        //* 说明：  该函数用于释放开辟的资源
        //****************************************************************************
        ///<summary>
        ///设备函数：  释放设备
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReleaseDeviceProAD(IntPtr hDevice);


        //****************************************************************************
        //* 动作：  初始化模拟量采集回放设备（带附加参数和中断源）
        //* 说明：  该函数用于初始化模拟量采集回放设备参数
        //*         主要是为了内部时钟中断使用和应用程序通讯
        //*         在进行模拟量采集回放之前必须首先对设备进行初始化
        //*         可以设置是否使用外部触发源及参数,设置是否使用外部时钟驱动源
        //*         驱动是否输出,是否使用多通道间隔延时等。
        //****************************************************************************
        ///<summary>
        ///设备函数：  初始化中断源
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_InitDeviceIntAD(IntPtr hDevice, //设备对象句柄
            IntPtr hEvent, //中断事件
            uint nFifoHalfLength,//硬件FIFO中值(片内SPRAM使用8192,片外DRAM使用4096)
            ref PCI8302_PARA_AD pADPara //AD采集回放参数指针（参见PCI8302_InitDeviceProAD函数结构定义）
        );

        //****************************************************************************
        //* 动作：	设备启动
        //* 说明： 	该函数用于设备开始工作
        //****************************************************************************
        ///<summary>
        ///设备函数：  驱动程序启动设备工作
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_StartDeviceIntAD(IntPtr hDevice);//设备对象句柄


        //****************************************************************************
        //* 动作：	读取模拟量采集数据
        //* 说明 ： 该函数用于从内存中的FIFO缓冲器中读取当前Disk中的数据
        //*         注意：该函数执行成功时才增加应用程序数据缓冲区长度
        //****************************************************************************
        ///<summary>
        ///设备函数：  读取模拟量采集数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_ReadDeviceIntAD(IntPtr hDevice,//设备对象句柄
                                                            ref ushort pADBuffer, //存储数据缓冲区地址
                                                            uint nReadSizeWords, //读出缓冲区大小（约定长度:单位（字长））
                                                            ref int nRetSizeWords//获取有效数据个数（单位：字长）
        );


        //****************************************************************************
        //* 动作： 	设备停止
        //* 说明： 	该函数用于设备停止工作
        //****************************************************************************
        ///<summary>
        ///设备函数：  驱动程序停止设备工作
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_StopDeviceIntAD(IntPtr hDevice); //设备对象句柄


        //****************************************************************************
        //* 动作： 	释放设备
        //* 说明： 	该函数用于释放开辟的资源
        //****************************************************************************
        ///<summary>
        ///设备函数：  释放设备
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReleaseDeviceIntAD(IntPtr hDevice); //设备对象句柄


        //****************************************************************************
        //* 动作： 将参数存储到PC机的文件系统
        //* 说明： 该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*        以便用户能够直接在 Lab 程序界面录入命令，
        //*        达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///设备函数：  将参数存储到PC机的文件系统
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_SaveParaAD(IntPtr hDevice,//设备对象ID
            ref PCI8302_PARA_AD pADPara); //AD采集回放参数指针（参见PCI8302_InitDeviceProAD函数结构定义）


        //****************************************************************************
        //* 动作： 从PC机的文件系统中加载以前所存储的参数到设备打开过程
        //* 说明： 该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*        以便用户能够直接在 Lab 程序界面录入命令，
        //*        达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///设备函数：  从PC机的文件系统中加载以前所存储的参数到设备打开过程
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_LoadParaAD(IntPtr hDevice,//设备对象ID
            ref PCI8302_PARA_AD pADPara); //AD采集回放参数指针（参见PCI8302_InitDeviceProAD函数结构定义）


        //****************************************************************************
        //* 动作： 复位设备初始化参数为初始缺省值（从注册表相应项获取缺省值）
        //* 说明： 该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*        以便用户能够直接在 Lab 程序界面录入命令，
        //*        达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///设备函数：  复位设备初始化参数为初始缺省值
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ResetParaAD(IntPtr hDevice,//设备对象ID
            ref PCI8302_PARA_AD pADPara); //AD采集回放参数指针（参见PCI8302_InitDeviceProAD函数结构定义）

        //****************************************************************************
        //* 动作： 	模拟输出
        //* 说明： 	该函数用于驱动设备进行控制模拟量输出
        //****************************************************************************
        ///<summary>
        ///设备函数：  模拟输出
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WriteDeviceDA(IntPtr hDevice, //设备对象句柄
                                                        int OutputRange,//模拟输出量程：
                                                                        //0（PCI8302_OUTPUT_0_P5000mV ：模拟量输出正单极性，0mV ～ +5000mV）
                                                                        //1（PCI8302_OUTPUT_0_P10000mV：模拟量输出正单极性，0mV ～ +10000mV）
                                                                        //2（PCI8302_OUTPUT_0_P10800mV：模拟量输出正单极性，0mV ～ +10800mV）
                                                                        //3（PCI8302_OUTPUT_N5000_P5000mV：模拟量输出正负双极性，-5000mV ～ +5000mV）
                                                                        //4（PCI8302_OUTPUT_N10000_P10000mV：模拟量输出正负双极性，-10000mV ～ +10000mV）
                                                                        //5（PCI8302_OUTPUT_N10800_P10800mV：模拟量输出正负双极性，-10800mV ～ +10800mV）
                                                        ushort nDAData, //模拟输出数据
                                                        int nDAChannel  //预留，必须设置为缺省值0
        );


        //****************************************************************************
        //* 动作： 	开关量输出
        //* 说明： 	该函数用于驱动开关量输出卡工作
        //****************************************************************************
        ///<summary>
        ///设备函数：  开关量输出
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_SetDeviceDO(IntPtr hDevice, //设备对象句柄
                                                        ref byte bDOSts//I8位开关量输出状态字
        );


        //****************************************************************************
        //* 动作： 	从设备获取8位开关量输入状态字
        //* 说明： 	该函数用于从开关量输入卡获取输入状态数据
        //****************************************************************************
        ///<summary>
        ///设备函数：  从设备获取8位开关量输入状态字
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDeviceDI(IntPtr hDevice, //设备对象句柄
                                                        ref byte bDISts//获取8位开关量输入状态字
        );


        //****************************************************************************
        //* 动作： 	使用回读的方式从卡获取开关量输出字 
        //* 说明： 	该函数用于从卡获取最后输出的开关量数据
        //****************************************************************************
        ///<summary>
        ///设备函数：  从设备获取8位开关量输出状态字
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_RetDeviceDO(IntPtr hDevice, //设备对象句柄
                                                        ref byte bDOSts);//获取8位开关量输出状态字

        //****************************************************************************
        //* 动作：  获取设备的存储空间
        //* 说明： 	该函数用于获取PCI卡资源空间相关的扩展资源地址
        //*         可以以此获得用户空间的内存地址和IO地址
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取设备的存储空间
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDeviceAddr(IntPtr hDevice, //设备对象句柄
                                                        ref uint LinearAddr,//获取当前映像的（内存 / IO）线性地址
                                                        ref uint PhysAddr,//获取当前映像的（内存 / IO）物理地址
                                                        int RegisterID);//获取寄存器集ID
                                                                        //0（PCI8302_REG_MEM_PLXCHIP：PLX桥（内存映射））
                                                                        //1（PCI8302_REG_IO_PLXCHIP：PLX桥（IO映射））
        //****************************************************************************
        //* 动作：  获取Bar的ID编号
        //* 说明： 	该函数用于从资源IDE获取当前设备所占用的PCI总线资源ID
        //*         PCI上共有5个Bar资源
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取Bar的ID编号
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDeviceBar(IntPtr hDevice, //设备对象句柄
                                                        ref uint pulPCIBar//获取Bar的ID编号（0 ~ 5）
        );

        //****************************************************************************
        //* 动作： 获取设备的驱动程序版本信息
        //* 说明： 该函数用于获取硬件的固件版本号和驱动程序的版本号
        //****************************************************************************
        ///<summary>
        ///设备函数：  获取设备的驱动程序版本信息
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_GetDevVersion(IntPtr hDevice,//设备对象句柄
                                                        ref uint pulFmwVersion,//获取固件版本号
                                                        ref uint pulDriverVersion);//获取驱动程序版本


        //****************************************************************************
        //* 动作： 向寄存器写数据
        //* 说明： 该函数用于读/写内存/IO资源中数据寄存器的值
        //*        数据长度分为三种：字节（Byte ~ 8bits）、字（Word ~ 16bits）、双字（DWORD ~ 32bits）
        //****************************************************************************
        ///<summary>
        ///设备函数：  向字节寄存器写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WriteRegisterByte(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes,//偏移地址
                                                            byte Value);//目标数据

        ///<summary>
        ///设备函数：  向字寄存器写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WriteRegisterWord(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes,//偏移地址
                                                            ushort Value);//目标数据

        ///<summary>
        ///设备函数：  向双字寄存器写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WriteRegisterULong(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes,//偏移地址
                                                            uint Value);//目标数据


        //****************************************************************************
        //* 动作： 从寄存器读数据 
        //* 说明： 该函数用于读/写内存/IO资源中数据寄存器的值
        //*        数据长度分为三种：字节（Byte ~ 8bits）、字（Word ~ 16bits）、双字（DWORD ~ 32bits）
        //****************************************************************************
        ///<summary>
        ///设备函数：  从字节寄存器读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern byte PCI8302_ReadRegisterByte(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes);//偏移地址
        ///<summary>
        ///设备函数：  从字寄存器读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern ushort PCI8302_ReadRegisterWord(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes);//偏移地址

        ///<summary>
        ///设备函数：  从双字寄存器读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_ReadRegisterULong(IntPtr hDevice,//设备对象句柄
                                                            uint LinearAddr,//线性地址
                                                            uint OffsetBytes);//偏移地址


        //****************************************************************************
        //* 动作：  向总线端口写数据
        //* 说明：  该函数主要用于向I/O资源中的地址写数据
        //*         数据长度分为字节、字、双字
        //****************************************************************************
        ///<summary>
        ///设备函数：  向字节端口写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WritePortByte(IntPtr hDevice,//设备对象句柄
                                                        uint nPort,//端口线性地址（非偏移地址）
                                                        byte Value);//目标数据

        ///<summary>
        ///设备函数：  向字端口写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WritePortWord(IntPtr hDevice,//设备对象句柄
                                                        uint nPort,//端口线性地址（非偏移地址）
                                                        ushort Value);//目标数据

        ///<summary>
        ///设备函数：  向双字端口写数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WritePortULong(IntPtr hDevice,//设备对象句柄
                                                        uint nPort,//端口线性地址（非偏移地址）
                                                        uint Value);//目标数据


        //****************************************************************************
        //* 动作： 从端口读数据
        //* 说明： 该函数主要用于从I/O资源中的地址读取数据
        //*        数据长度分为字节、字、双字
        //****************************************************************************
        ///<summary>
        ///设备函数：  从字节端口读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern byte PCI8302_ReadPortByte(IntPtr hDevice,//设备对象句柄
                                                       uint nPort);//端口线性地址（非偏移地址）

        ///<summary>
        ///设备函数：  从字端口读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern ushort PCI8302_ReadPortWord(IntPtr hDevice,//设备对象句柄
                                                       uint nPort);//端口线性地址（非偏移地址）

        ///<summary>
        ///设备函数：  从双字端口读数据
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_ReadPortULong(IntPtr hDevice,//设备对象句柄
                                                       uint nPort);//端口线性地址（非偏移地址）

        //****************************************************************************
        //* 下面为文件操作处理函数（MATLAB接口）
        //****************************************************************************

        //****************************************************************************
        //* 动作： 创建指定文件的文件对象
        //* 说明： 该函数主要用于简易文件操作中的文件创建或打开操作，
        //* 返回的文件对象句柄供其它文件操作函数使用
        //****************************************************************************
        ///<summary>
        ///文件操作函数：创建指定文件的文件对象（文件已经存在）
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern IntPtr PCI8302_CreateFileObject(IntPtr hDevice, string strFileName, int Mode);



        //****************************************************************************
        //* 动作： 将指定文件对象的一个文件的指定数量的字节将数据写入已存在（非只读）文件中 
        //* 说明： 该函数主要用于简易文件操作中的文件创建和写入操作，
        //* 函数将紧接文件末位增加（这与流文件概念相一致）
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将指定文件对象的一个文件的指定数量的字节将数据写入已存在（非只读）文件中 
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_WriteFile(IntPtr hFileObject, ref ushort pDataBuffer, int nWriteSizeBytes);



        //****************************************************************************
        //* 动作： 从已存在的文件中指定位置读取指定数量的字节到指定的内存区 
        //* 说明： 该函数主要用于从已存在的文件中读取数据，
        //* 函数将从说明的某位位置开始从已存在文件中读取指定数量的字节到指定的内存区
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 从已存在的文件中指定位置读取指定数量的字节到指定的内存区
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReadFile(IntPtr hFileObject, ref ushort pDataBuffer, int nOffsetBytes, int nReadSizeBytes);



        //****************************************************************************
        //* 动作： 将指定文件的文件指针移到指定的位置 
        //* 说明： 该函数主要用于将指定文件的文件指针移到指定的位置
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将指定文件的文件指针移到指定的位置
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_SetFileOffset(IntPtr hFileObject, int nOffsetBytes);



        //****************************************************************************
        //* 动作： 获取指定文件的长度信息 
        //* 说明： 该函数主要用于用于将获取指定文件的长度信息
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将获取指定文件的长度信息
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_GetFileLength(IntPtr hFileObject);



        //****************************************************************************
        //* 动作： 释放指定文件 
        //* 说明： 该函数主要用于用于将迁出指定文件以便有机会处理
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将迁出指定文件以便有机会处理
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReleaseFile(IntPtr hFileObject);



        //****************************************************************************
        //* 动作：获取磁盘空闲区大小（单位：字节） 
        //* 说明： 该函数主要用于用于获取磁盘空闲区大小（单位：字节）
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 获取磁盘空闲区大小（单位：字节）
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern ulong PCI8302_GetDiskFreeBytes(string strDiskName);


        //****************************************************************************
        //* 动作：创建系统事件
        //* 说明： 该函数主要用于创建中断服务所需要的系统事件以实现软硬件之间的同步
        //****************************************************************************
        ///<summary>
        ///设备函数： 创建系统事件
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern IntPtr PCI8302_CreateSystemEvent();


        //****************************************************************************
        // 释放系统事件
        // 说明： 该函数主要用于释放中断服务所需要的系统事件
        //****************************************************************************
        ///<summary>
        ///设备函数： 释放系统事件
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_ReleaseSystemEvent(IntPtr hEvent);


        //****************************************************************************
        //* 动作：软件延时
        //* 说明： 该函数主要用于实现系统软件延时微秒级时间
        //****************************************************************************
        ///<summary>
        ///设备函数： 软件延时微秒级时间
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_DelayTimeUs(IntPtr hDevice,
                                                        int nTimeUs);//延时时间（单位：1微秒）


        //****************************************************************************
        //* 动作：将整型参数存储到PC机的文件系统
        //* 说明：该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*       以便用户能够直接在 Lab 程序界面录入命令，
        //*       达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将整型参数存储到PC机的文件系统
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_SaveParaInt(IntPtr hDevice,
                                                        string strParaName,//参数名称（如取缺省时为 0 ）
                                                        int nValue);//整型参数值


        //****************************************************************************
        //* 动作：从PC机的文件系统中加载以前所存储的参数到设备打开过程
        //* 说明：该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*       以便用户能够直接在 Lab 程序界面录入命令，
        //*       达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 及从PC机的文件系统中加载以前所存储的参数到设备打开过程
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_LoadParaInt(IntPtr hDevice,
                                                        string strParaName,// 参数名称（如取缺省时为 0 ）
                                                        int nDefaultVal);// 缺省参数值


        //****************************************************************************
        //* 动作：将字符串参数存储到PC机的文件系统
        //* 说明：该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*       以便用户能够直接在 Lab 程序界面录入命令，
        //*       达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 将字符串参数存储到PC机的文件系统
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_SaveParaString(IntPtr hDevice,
                                                        string strParaName,// 参数名称（如取缺省时为 0 ）
                                                        string strParaVal);//字符串参数存储


        //****************************************************************************
        //* 动作：从PC机的文件系统中加载以前所存储的字符串参数到设备打开过程
        //* 说明：该函数用于用与 LabVIEW 串口仪器驱动程序配合使用，
        //*       以便用户能够直接在 Lab 程序界面录入命令，
        //*       达到快捷配置 PCI8302 卡用于采样所用的系统参数
        //****************************************************************************
        ///<summary>
        ///文件操作函数： 从PC机的文件系统中加载以前所存储的字符串参数到设备打开过程
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_LoadParaString(IntPtr hDevice,
                                                        string strParaName,// 参数名称（如取缺省时为 0 ）
                                                        System.Text.StringBuilder strParaVal,//加载字符串参数
                                                        string strDefaultVal);//缺省目标字符串参数


        //****************************************************************************
        //* 动作： 从缓冲区获取错误信息
        //* 说明： 该函数主要用于获取板卡在调用以上函数时的错误信息
        //****************************************************************************
        ///<summary>
        ///文件操作函数：  从缓冲区获取错误信息
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern uint PCI8302_GetLastErrorEx(string strFuncName, System.Text.StringBuilder strErrorMsg);



        //****************************************************************************
        //* 动作： 从错误条中删除（取走 / 剔除）上一次获取的错误条
        //* 说明： 该函数主要用于删除错误条（错误条每获取一次自动递增）
        //****************************************************************************
        ///<summary>
        ///文件操作函数：  从错误条中删除（取走 / 剔除）上一次获取的错误条
        ///</summary>
        [DllImport("PCI8302.DLL")]
        public static extern bool PCI8302_RemoveLastErrorEx(string strFuncName);
    };
}
