using System;
using System.Runtime.InteropServices;

namespace WelraVan{
	[Guid("40D90B98-27E7-4411-A222-769B729B7A96")]
	public enum EShowHelpWindowPos
	{
		SW_HIDE = 0x0,
		SW_MAXIMIZE = 0x3,
		SW_MINIMIZE = 0x6,
		SW_SHOW = 0x5,
		SW_SHOWMAXIMIZED = 0x3,
		SW_SHOWMINIMIZED = 0x2,
		SW_SHOWMINNOACTIVE = 0x7,
		SW_SHOWNA = 0x8,
		SW_SHOWNOACTIVATE = 0x4,
		SW_SHOWNORMAL = 0x1,
	}

	[Guid("8AB413C6-735A-4A84-82C8-36B3E0474106")]
	public enum EShowHelpCommands
	{
		HELP_COMMAND = 258,
		HELP_CONTENTS = 3,
		HELP_CONTEXT = 1,
		HELP_CONTEXTPOPUP = 8,
		HELP_FORCEFILE = 9,
		HELP_HELPONHELP = 4,
		HELP_INDEX = 3,
		HELP_KEY = 257,
		HELP_MULTIKEY = 513,
		HELP_PARTIALKEY = 261,
		HELP_QUIT = 2,
		HELP_SETCONTENTS = 5,
		HELP_SETINDEX = 5,
		HELP_SETWINPOS = 515,
		HELP_FINDER = 11,
	}


	[Guid("1B581707-3131-40F9-92D4-B9A2D261420A")]
	public enum EncDecFormat
	{
		edfBase64 = 0x0,
		edfHex = 0x1,
		edfHexAscii = 0x2,
		edfHexAddr = 0x3,
		edfHexAsciiAddr = 0x4,
		edfHexRaw = 0x5,
	}

	[Guid("8916C26F-B29F-4D61-8BD3-B303A07734CC")]
	public enum EncodeFolding
	{
		efCrLf = 0x0,
		efLf = 0x1,
		efNoFolding = 0x2,
	}
}
