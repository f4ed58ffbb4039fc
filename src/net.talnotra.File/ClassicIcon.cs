/*
 * Builds an icon image in memory as a grid of palette indexes or packed RGB values and writes it
 * to disk as an ICO file holding one image. NewIcon sizes the pixel grid and palette from a color
 * type and fills in default palette colors. The caller then sets the Data entries and passes the
 * same ICONDATA to SaveIcon. SaveIcon works out padded row widths with GetbWidth and packs the
 * color (XOR) rows and a 1-bit AND mask from each pixel's clType, bottom row first. It then writes
 * the header structures, palette and pixel bytes through Visual Basic FileSystem binary I/O.
 */
using System;
using Microsoft.VisualBasic;

namespace net.talnotra.File
{
    /// <summary>
    /// Holds no state of its own; every method works only on the ICONDATA passed to it by ref.
    /// </summary>
    public class ClassicIcon
    {

        // BITMAPINFOHEADER構造体の説明

        public struct BITMAPINFOHEADER
        {
            public Int32 biSize;
            public Int32 biWidth;
            public Int32 biHeight;
            public short biPlanes;
            public short biBitCount;
            public Int32 biCompression;
            public Int32 biSizeImage;
            public Int32 biXPelsPerMeter;
            public Int32 biYPelsPerMeter;
            public Int32 biClrUsed;
            public Int32 biClrImportant;
        }


        //カラータイプフラグ
        public enum ICONCOLORTYPE
        {
            Normal = 0,
            /// <summary>
            /// SaveIcon writes Trans as a 1 bit in the AND mask and Normal as a 0 bit.
            /// </summary>
            Trans = 1 //透過色
        }
        //カラー構造体
        public struct ICONCOLOR
        {
            /// <summary>
            /// For 1, 4 and 8-bit icons this is a palette index; for 24-bit icons Col2RGB splits it
            /// with red in the low byte.
            /// </summary>
            public int Color; //カラーコード
            public ICONCOLORTYPE clType; //カラータイプ
        }
        public enum ICONTYPE
        {
            /// <summary>
            /// NewIcon maps these to color depths of 1, 4, 8 and 24 bits.
            /// </summary>
            Col_2 = 0,
            Col_16 = 1,
            Col_256 = 2,
            Col_FULL = 3
        }

        public struct ICONDATA
        {
            /// <summary>
            /// Indexed [X, Y] with X as the column; SaveIcon writes Y = Height - 1 first, as the
            /// bottom row of the bitmap, so Y = 0 is the top row.
            /// </summary>
            public ICONCOLOR[,] Data; // アイコンデータ
            /// <summary>
            /// NewIcon sizes this to 2^ColorDepth entries, so 2, 16, 256, or 2^24 for full color.
            /// </summary>
            public RGBDATA[] Pal; //《ﾊﾟﾚｯﾄ》
            public int Width; //幅
            public int Height; //高さ
            public ICONTYPE ColorType; // カラータイプ
            public int ColorDepth; // 色深度(Bit数）
        }

        public ClassicIcon()
        {
        }

        // 新規アイコン
        public bool NewIcon(ICONTYPE ColorType, int Width, int Height, ref ICONDATA Ico)
        {
            // For a zero or negative size, or a ColorType cast from an out-of-range int, Ico is
            // left untouched and false is returned.
            if (Width > 0 && Height > 0 && ColorType >= ICONTYPE.Col_2 && ColorType <= ICONTYPE.Col_FULL)
            {
                Ico.Data = new ICONCOLOR[Width, Height];
                Ico.Width = Width;
                Ico.Height = Height;
                Ico.ColorType = ColorType;
                switch (ColorType)
                {
                    case ICONTYPE.Col_2:
                        // 白黒アイコン
                        Ico.ColorDepth = 1;
                        break;
                    case ICONTYPE.Col_16:
                        // 16色
                        Ico.ColorDepth = 4;
                        break;
                    case ICONTYPE.Col_256:
                        // 256色
                        Ico.ColorDepth = 8;
                        break;
                    case ICONTYPE.Col_FULL:
                        // フルカラーアイコン
                        // RGB
                        Ico.ColorDepth = 24;
                        break;
                }
                // For example, ColorDepth 4 gives Math.Pow(2, 4) = 16 palette entries.
                Ico.Pal = new RGBDATA[(int)Math.Pow(2, Ico.ColorDepth)];
                // The result is ignored; DefaultPalette returns false in every case.
                DefaultPalette(ref Ico);
                return true;
            }
            return false;
        }

        /// <summary>
        /// At depth 1, entry 0 keeps the zeroed default (black) and entry 1 becomes white. At
        /// depths 4 and 8, entries 0 to 15 get the basic colors: dark shades at 128, light gray at
        /// 192 and bright shades at 255. The other 240 entries of a 256-color palette stay black.
        /// At depth 24 nothing is set.
        /// </summary>
        private bool DefaultPalette(ref ICONDATA Ico)
        {
            switch (Ico.ColorDepth)
            {
                case 1:
                    //白黒
                    Ico.Pal[1].R = 255;
                    Ico.Pal[1].G = 255;
                    Ico.Pal[1].B = 255;
                    break;
                case 4:
                case 8:
                    Ico.Pal[0].R = 0;
                    Ico.Pal[0].G = 0;
                    Ico.Pal[0].B = 0;
                    Ico.Pal[1].R = 128;
                    Ico.Pal[1].G = 0;
                    Ico.Pal[1].B = 0;
                    Ico.Pal[2].R = 0;
                    Ico.Pal[2].G = 128;
                    Ico.Pal[2].B = 0;
                    Ico.Pal[3].R = 128;
                    Ico.Pal[3].G = 128;
                    Ico.Pal[3].B = 0;
                    Ico.Pal[4].R = 0;
                    Ico.Pal[4].G = 0;
                    Ico.Pal[4].B = 128;
                    Ico.Pal[5].R = 128;
                    Ico.Pal[5].G = 0;
                    Ico.Pal[5].B = 128;
                    Ico.Pal[6].R = 0;
                    Ico.Pal[6].G = 128;
                    Ico.Pal[6].B = 128;
                    Ico.Pal[7].R = 192;
                    Ico.Pal[7].G = 192;
                    Ico.Pal[7].B = 192;
                    Ico.Pal[8].R = 128;
                    Ico.Pal[8].G = 128;
                    Ico.Pal[8].B = 128;
                    Ico.Pal[9].R = 255;
                    Ico.Pal[9].G = 0;
                    Ico.Pal[9].B = 0;
                    Ico.Pal[10].R = 0;
                    Ico.Pal[10].G = 255;
                    Ico.Pal[10].B = 0;
                    Ico.Pal[11].R = 255;
                    Ico.Pal[11].G = 255;
                    Ico.Pal[11].B = 0;
                    Ico.Pal[12].R = 0;
                    Ico.Pal[12].G = 0;
                    Ico.Pal[12].B = 255;
                    Ico.Pal[13].R = 255;
                    Ico.Pal[13].G = 0;
                    Ico.Pal[13].B = 255;
                    Ico.Pal[14].R = 0;
                    Ico.Pal[14].G = 255;
                    Ico.Pal[14].B = 255;
                    Ico.Pal[15].R = 255;
                    Ico.Pal[15].G = 255;
                    Ico.Pal[15].B = 255;
                    break;
            }
            return false;
        }

        /// <summary>
        /// File header of an ICO file; idType 1 marks an icon, and idCount is the number of
        /// ICONDIRENTRY records that follow.
        /// </summary>
        public struct ICONDIR
        {
            public short idReserved;
            public short idType;
            public short idCount;
        }
        /// <summary>
        /// Describes the single image: its size, color count, byte length and offset from the start
        /// of the file.
        /// </summary>
        public struct ICONDIRENTRY
        {
            public byte bWidth;
            public byte bHeight;
            public byte bColorCount;
            public byte bReserved;
            public short wPlanes;
            public short wBitCount;
            public int dwBytesInRes;
            public int dwImageOffset;
        }

        /// <summary>
        /// Fields are declared in B, G, R order, so each palette entry goes to disk in that byte
        /// order followed by the reserved byte.
        /// </summary>
        public struct RGBDATA
        {
            public byte B;
            public byte G;
            public byte R;
            public byte Reserved;
        }

        //アイコンデータ保存
        public bool SaveIcon(string strFileName, ref ICONDATA Ico)
        {
            // ICONDIR構造体
            ICONDIR IconDir;
            IconDir.idReserved = 0;
            IconDir.idType = 1;
            IconDir.idCount = 1;

            //ICONDIRENTRY構造体
            ICONDIRENTRY IconDirEntry = default(ICONDIRENTRY);
            // A width of 256 casts to 0, which the ICO format reads as 256.
            IconDirEntry.bWidth = (byte)Ico.Width;
            IconDirEntry.bHeight = (byte)Ico.Height;
            int ColCount = GetColorCount(Ico.ColorDepth);
            // 2 and 16 colors pass through unchanged; 256 and the 0 returned for 24-bit both
            // become 0.
            IconDirEntry.bColorCount = (byte)(ColCount % 256);
            IconDirEntry.bReserved = 0;
            // Planes and bit count stay 0 here; the depth reaches the file through
            // BmpInfoHeader.biBitCount.
            IconDirEntry.wPlanes = 0;
            IconDirEntry.wBitCount = 0;

            // Bytes per stored row, padded to a multiple of 4, for the color data and for the
            // 1-bit mask.
            int lnbWidth = GetbWidth(Ico.Width, Ico.ColorDepth);
            int lnbWidthAND = GetbWidth(Ico.Width, 1);

            BITMAPINFOHEADER BmpInfoHeader = default(BITMAPINFOHEADER);
            // Example: a 32x32 4-bit icon has rows of 16 + 4 bytes, giving 640 pixel bytes. If Len
            // yields 40 for the header and 4 per palette entry, the total is 640 + 40 + 16*4 =
            // 744.
            int lngDataSize = Ico.Height * (lnbWidth + lnbWidthAND) + /* UDT(BITMAPINFOHEADER)*/ LenB(BmpInfoHeader) + ColCount * Strings.Len(Ico.Pal[0]);
            IconDirEntry.dwBytesInRes = lngDataSize;
            // The image data starts right after the file header and its one directory entry.
            IconDirEntry.dwImageOffset = Strings.Len(IconDir) + Strings.Len(IconDirEntry);

            //BitMapInfoHeader構造体
            BmpInfoHeader.biSize = Strings.Len(BmpInfoHeader);
            BmpInfoHeader.biWidth = Ico.Width;
            // Doubled because the color rows and the mask rows are counted together as one bitmap
            // height.
            BmpInfoHeader.biHeight = Ico.Height * 2;
            BmpInfoHeader.biPlanes = 1;
            BmpInfoHeader.biBitCount = (short)Ico.ColorDepth;
            // Covers both the color rows and the mask rows; compression and the other fields stay
            // 0.
            BmpInfoHeader.biSizeImage = Ico.Height * (lnbWidth + lnbWidthAND);

            //アイコンXORデータ作成
            byte[] btColorData = new byte[lnbWidth * Ico.Height];
            // cnt is the output row and cnt2 the byte offset inside it. When cnt2 reaches the
            // packed bytes of one row, cnt advances, and the padding bytes up to lnbWidth stay 0.
            int cnt = 0;
            int cnt2 = 0;
            int intColData;
            int lngP;
            int X;
            int Y;
            byte b = 0;
            byte g = 0;
            byte r = 0;

            switch (Ico.ColorDepth)
            {
                case 1:
                    // 色深度1Bit（白黒）
                    for (Y = Ico.Height - 1; Y >= 0; Y--)
                    {
                        // Eight pixels go into each byte, with the leftmost in the top bit. For
                        // width 10, the second byte uses X = 8 and 9, and PixelColor returns 0 for
                        // X = 10 to 15.
                        for (X = 0; X <= Ico.Width - 1; X += 8)
                        {
                            //1Byteのデータを作る
                            intColData = PixelColor(ref Ico, X, Y) * 128 + PixelColor(ref Ico, X + 1, Y) * 64 + PixelColor(ref Ico, X + 2, Y) * 32 + PixelColor(ref Ico, X + 3, Y) * 16 + PixelColor(ref Ico, X + 4, Y) * 8 + PixelColor(ref Ico, X + 5, Y) * 4 + PixelColor(ref Ico, X + 6, Y) * 2 + PixelColor(ref Ico, X + 7, Y);
                            btColorData[cnt * lnbWidth + cnt2] = (byte)intColData;
                            cnt2 = cnt2 + 1;
                            // (Width + 7) / 8 is the number of bytes that hold pixels, e.g. 2 for
                            // width 10.
                            if (cnt2 == (Ico.Width + 7) / 8)
                            {
                                cnt = cnt + 1;
                                cnt2 = 0;
                            }
                        }
                    }
                    break;
                case 4:
                    for (Y = Ico.Height - 1; Y >= 0; Y--)
                    {
                        for (X = 0; X <= Ico.Width - 1; X += 2)
                        {
                            // The left pixel goes in the high nibble. X itself is always inside
                            // the width, but X + 1 goes through PixelColor so that an odd width
                            // pads with 0.
                            intColData = Ico.Data[X, Y].Color * 16 + PixelColor(ref Ico, X + 1, Y);
                            btColorData[cnt * lnbWidth + cnt2] = (byte)intColData;
                            cnt2 = cnt2 + 1;
                            if (cnt2 == (Ico.Width + 1) / 2)
                            {
                                cnt = cnt + 1;
                                cnt2 = 0;
                            }
                        }
                    }
                    break;
                case 8:
                    for (Y = Ico.Height - 1; Y >= 0; Y--)
                    {
                        for (X = 0; X <= Ico.Width - 1; X++)
                        {
                            // One byte per pixel; the palette index is truncated to a byte.
                            btColorData[cnt * lnbWidth + cnt2] = (byte)Ico.Data[X, Y].Color;
                            cnt2 = cnt2 + 1;
                            if (cnt2 == Ico.Width)
                            {
                                cnt = cnt + 1;
                                cnt2 = 0;
                            }
                        }
                    }
                    break;
                case 24:
                    // RGBカラー
                    for (Y = Ico.Height - 1; Y >= 0; Y--)
                    {
                        for (X = 0; X <= Ico.Width - 1; X++)
                        {
                            // Pixel bytes are written in B, G, R order. For width 5, the 15 data
                            // bytes are padded to 16 by GetbWidth.
                            Col2RGB(Ico.Data[X, Y].Color, ref r, ref g, ref b);
                            btColorData[cnt * lnbWidth + cnt2] = b;
                            btColorData[cnt * lnbWidth + cnt2 + 1] = g;
                            btColorData[cnt * lnbWidth + cnt2 + 2] = r;
                            cnt2 = cnt2 + 3;
                            if (cnt2 == Ico.Width * 3)
                            {
                                cnt = cnt + 1;
                                cnt2 = 0;
                            }
                        }
                    }
                    break;
            }

            //アイコンANDデータ作成
            byte[] btAndData = new byte[lnbWidthAND * Ico.Height];
            int intAndData;
            cnt = 0;
            cnt2 = 0;
            // The mask uses the same bottom-up order and byte packing as the 1-bit color rows,
            // built from clType instead of Color.
            for (Y = Ico.Height - 1; Y >= 0; Y--)
            {
                for (X = 0; X <= Ico.Width - 1; X += 8)
                {
                    //1Byteのデータを作る
                    intAndData = PixelType(ref Ico, X, Y) * 128 + PixelType(ref Ico, X + 1, Y) * 64 + PixelType(ref Ico, X + 2, Y) * 32 + PixelType(ref Ico, X + 3, Y) * 16 + PixelType(ref Ico, X + 4, Y) * 8 + PixelType(ref Ico, X + 5, Y) * 4 + PixelType(ref Ico, X + 6, Y) * 2 + PixelType(ref Ico, X + 7, Y);
                    btAndData[cnt * lnbWidthAND + cnt2] = (byte)intAndData;
                    cnt2 = cnt2 + 1;
                    if (cnt2 == (Ico.Width + 7) / 8)
                    {
                        cnt = cnt + 1;
                        cnt2 = 0;
                    }
                }
            }

            // FreeFile supplies a file number not currently in use, which the later calls share
            // until FileClose.
            int FileNo = FileSystem.FreeFile();
            // Binary mode keeps what an existing file holds past the new data, so it is removed first.
            System.IO.File.Delete(strFileName);
            FileSystem.FileOpen(FileNo, strFileName, OpenMode.Binary);
            // A record number of -1 writes at the current position, so the structures go out in
            // this order, each laid out by its field order.
            FileSystem.FilePut(FileNo, IconDir, -1);
            FileSystem.FilePut(FileNo, IconDirEntry, -1);
            FileSystem.FilePut(FileNo, BmpInfoHeader, -1);
            
            // Only indexed depths have a palette, ColCount entries long; for 24-bit, ColCount is
            // 0, which matches the size computed for dwBytesInRes.
            switch (Ico.ColorDepth)
            {
                case 1:
                case 4:
                case 8:
                    // パレットデータ作成
                    for (lngP = 0; lngP <= ColCount - 1; lngP++)
                    {
                        FileSystem.FilePut(FileNo, Ico.Pal[lngP], -1);
                    }
                    break;
            }

            // With ArrayIsDynamic false, FilePut writes only the array bytes, with no array
            // descriptor in front.
            FileSystem.FilePut(FileNo, btColorData, -1, false, false);
            FileSystem.FilePut(FileNo, btAndData, -1, false, false);

            FileSystem.FileClose(FileNo);
            // Always true once reached; failed I/O surfaces as exceptions from the FileSystem
            // calls.
            return true;
        }

        // 色深度にもとづきWidthの値を取得
        private int GetbWidth(int Width, int BitCount)
        {
            int ret;
            // Width * BitCount / 8 is rounded with Math.Round, which rounds halves to even.
            // Example: width 10 at 1 bit gives 1.25, so 1, plus 1 for the partial byte, so 2, then
            // padded to 4.
            ret = (int)Math.Round(Width * BitCount / 8d);
            switch (BitCount)
            {
                case 1:
                    //白黒
                    // 色ビット数が白黒時8の倍数以下ならあまり幅を加算
                    if ((Width % 8) != 0)
                        ret = ret + 1;
                    break;
                case 4:
                    // Example: width 5 at 4 bits gives 2.5, which rounds to 2, plus 1 gives 3, and
                    // padding gives 4.
                    if ((Width % 2) != 0)
                        ret = ret + 1;
                    break;
            }
            if ((ret % 4) != 0)
            {
                // Rounds up to the next multiple of 4, since bitmap rows are 4-byte aligned: 3
                // gives Int(1.75) * 4 = 4, and 5 gives Int(2.25) * 4 = 8.
                ret = (int)(Math.Round(Conversion.Int(ret / 4d + 1d) * 4d));
            }
            return ret;
        }

        // 色深度から色数を求める
        private int GetColorCount(int Depth)
        {
            // Depths 1, 4 and 8 give 2, 16 and 256; depth 24 and any other value give 0, meaning
            // no palette.
            int ret = 0;
            switch (Depth)
            {
                case 1:
                    //白黒
                    //2進数
                    ret = (int)Math.Round(Math.Pow(2, Depth));
                    break;
                case 4:
                    //2進数
                    ret = (int)Math.Round(Math.Pow(2, Depth));
                    break;
                case 8:
                    //2進数
                    ret = (int)Math.Round(Math.Pow(2, Depth));
                    break;
                case 24:
                    //RGBカラー
                    ret = 0;
                    break;
            }
            return ret;
        }

        // 16進数RGBコード「#ﾌﾞﾙｰ」などの値~数値のRGBに変換
        private void Col2RGB(int Col, ref byte R, ref byte G, ref byte B)
        {
            // Red is the low byte. Example: 0xFF8000 gives R = 0x00, G = 0x80, B = 0xFF.
            R = (byte)(Col & 255);
            G = (byte)((Col & 65535) / 256);
            B = (byte)((Col & 16777215) / 65536);
        }

        // A row whose width is not a whole number of bytes is filled up with 0 past its last pixel.
        private int PixelColor(ref ICONDATA Ico, int X, int Y)
        {
            return X < Ico.Width ? Ico.Data[X, Y].Color : 0;
        }

        private int PixelType(ref ICONDATA Ico, int X, int Y)
        {
            // Padding bits past the width come out as 0 in the mask.
            return X < Ico.Width ? (int)Ico.Data[X, Y].clType : 0;
        }

        // UDTの長さを求める
        private int LenB(object objLength){ // Objectで渡してもらい長さをBytesで返す
            // The structure is boxed to object, and Strings.Len gives its length in bytes.
            return Strings.Len(objLength);
        }

    }
}
