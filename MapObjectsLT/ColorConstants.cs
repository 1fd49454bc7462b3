/*
 * Names colors as packed integers with red in the low byte, green in the middle byte and blue in
 * the high byte, as Windows color values are laid out.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace MapObjectsLT
{
    [Guid("5F4833D0-D10F-11CF-989B-00805F7CED21")]
    public enum ColorConstants
    {
        moBlack,
        moRed = 255,
        moGreen = 0xff00,
        moBlue = 0xff0000,
        moMagenta = 0xff00ff,
        moCyan = 0xffff00,
        moWhite = 0xffffff,
        moLightGray = 0xc0c0c0,
        moDarkGray = 0x404040,
        moGray = 0x808080,
        moPaleYellow = 0xd0ffff,
        moLightYellow = 0x80ffff,
        moYellow = 0xffff,
        moLimeGreen = 0xc0dcc0,
        moTeal = 0x808040,
        moDarkGreen = 0x8000,
        moMaroon = 0x80,
        moPurple = 0x800080,
        /// <summary>
        /// moOrange is 0x80ff, which splits into red 0xFF, green 0x80 and blue 0, so the hex digits
        /// read in reverse of web color order.
        /// </summary>
        moOrange = 0x80ff,
        moKhaki = 0x6b97a7,
        moOlive = 0x8080,
        moBrown = 0x404080,
        moNavy = 0x804000
    }
}
