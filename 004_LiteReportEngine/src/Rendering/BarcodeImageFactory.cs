/*
 * Turns a barcode element and its text into an in-memory 32-bit BMP for both the design preview
 * and the final output. CreateBmp converts the element's millimetre size to pixels and picks ZXing
 * options by symbology. BarcodeWriterPixelData then produces top-down BGRA pixels, which
 * To32BppBmp wraps in a 54-byte header with the rows flipped. Missing input, an empty result and
 * any exception all end as null, so callers must handle a null image.
 */
using System;
using LiteReport.Engine.Model;
using ZXing;
using ZXing.Common;
using ZXing.QrCode;
using ZXing.Rendering;

namespace LiteReport.Engine.Rendering
{
    // ZXing을 사용해 바코드/QR 비트맵을 생성한다 (디자인 프리뷰 / 완성본 공용).
    public static class BarcodeImageFactory
    {
        /// <summary>
        /// Pixels per millimetre, equal to 96 divided by 25.4, so sizes are rendered at 96 pixels
        /// per inch.
        /// </summary>
        private const double PxPerMm = 3.7795275590551185;

        // 32비트 BGRA BMP 바이트를 반환. 실패 시 null.
        public static byte[] CreateBmp(BarcodeElement element, string payload)
        {
            if (element == null || string.IsNullOrWhiteSpace(payload))
            {
                return null;
            }

            // Each side is at least 1 mm before scaling and at least 16 px after; a 50 mm by 20 mm
            // element gives 189 by 76 px, and a zero width still gives 16 px.
            int pixelWidth = Math.Max(16, (int)Math.Round(Math.Max(1d, element.Width) * PxPerMm));
            int pixelHeight = Math.Max(16, (int)Math.Round(Math.Max(1d, element.Height) * PxPerMm));

            int bodyHeight = pixelHeight;
            // Only linear symbologies with ShowText lose height; 76 px becomes (int)54.72 = 54 px,
            // and nothing here draws the caption, so the bitmap covers just the body.
            if (element.Symbology != BarcodeSymbology.Qr && element.ShowText)
            {
                // 하단 캡션 공간(약 30%) 확보
                bodyHeight = Math.Max(16, (int)(pixelHeight * 0.72));
            }

            try
            {
                BarcodeFormat format = ToZxingFormat(element.Symbology);
                EncodingOptions options;

                if (element.Symbology == BarcodeSymbology.Qr)
                {
                    // QR uses UTF-8 so non-ASCII payloads encode, and a negative quiet zone is
                    // clamped to zero.
                    options = new QrCodeEncodingOptions
                    {
                        Width = pixelWidth,
                        Height = bodyHeight,
                        Margin = Math.Max(0, element.QuietZoneModules),
                        CharacterSet = "UTF-8",
                        ErrorCorrection = ToZxingEc(element.ErrorCorrection)
                    };
                }
                else
                {
                    // PureBarcode keeps ZXing from printing the content string under the bars.
                    options = new EncodingOptions
                    {
                        Width = pixelWidth,
                        Height = bodyHeight,
                        Margin = Math.Max(0, element.QuietZoneModules),
                        PureBarcode = true
                    };
                }

                BarcodeWriterPixelData writer = new BarcodeWriterPixelData
                {
                    Format = format,
                    Options = options
                };

                // Trimming happens after the whitespace check, so leading or trailing spaces never
                // become part of the encoded data.
                PixelData pixels = writer.Write(payload.Trim());
                if (pixels == null || pixels.Pixels == null || pixels.Width <= 0 || pixels.Height <= 0)
                {
                    return null;
                }

                return To32BppBmp(pixels.Pixels, pixels.Width, pixels.Height);
            }
            catch (Exception)
            {
                // Any exception, such as content the chosen format cannot encode, is reported as
                // null like the other failures.
                return null;
            }
        }

        private static BarcodeFormat ToZxingFormat(BarcodeSymbology symbology)
        {
            switch (symbology)
            {
                case BarcodeSymbology.Code128:
                    return BarcodeFormat.CODE_128;
                case BarcodeSymbology.Code39:
                    return BarcodeFormat.CODE_39;
                case BarcodeSymbology.Ean13:
                    return BarcodeFormat.EAN_13;
                // Qr and any unlisted value fall through to QR.
                default:
                    return BarcodeFormat.QR_CODE;
            }
        }

        private static ZXing.QrCode.Internal.ErrorCorrectionLevel ToZxingEc(QrErrorCorrection level)
        {
            switch (level)
            {
                case QrErrorCorrection.L:
                    return ZXing.QrCode.Internal.ErrorCorrectionLevel.L;
                case QrErrorCorrection.Q:
                    return ZXing.QrCode.Internal.ErrorCorrectionLevel.Q;
                case QrErrorCorrection.H:
                    return ZXing.QrCode.Internal.ErrorCorrectionLevel.H;
                // Level M serves both M and any unlisted value.
                default:
                    return ZXing.QrCode.Internal.ErrorCorrectionLevel.M;
            }
        }

        private static byte[] To32BppBmp(byte[] bgra, int width, int height)
        {
            // At four bytes per pixel every row is already a multiple of four bytes, so no row
            // padding is needed; 189 by 54 px gives 756-byte rows, 40824 image bytes and a 54 +
            // 40824 = 40878-byte file.
            int rowBytes = width * 4;
            int imageSize = rowBytes * height;
            int fileSize = 54 + imageSize;

            byte[] bmp = new byte[fileSize];

            // BITMAPFILEHEADER (14 bytes)
            bmp[0] = (byte)'B';
            bmp[1] = (byte)'M';
            WriteInt32(bmp, 2, fileSize);
            WriteInt32(bmp, 10, 54);

            // BITMAPINFOHEADER (40 bytes)
            WriteInt32(bmp, 14, 40);
            WriteInt32(bmp, 18, width);
            // A positive height marks the bitmap as bottom-up, which is why the rows are copied in
            // reverse below.
            WriteInt32(bmp, 22, height);
            WriteInt16(bmp, 26, 1);
            WriteInt16(bmp, 28, 32);
            // Compression 0 stores raw pixels; the resolution and palette fields after the image
            // size stay zero from the array allocation.
            WriteInt32(bmp, 30, 0);
            WriteInt32(bmp, 34, imageSize);

            // ZXing 픽셀은 상단 행부터; BMP는 하단 행부터 저장.
            for (int y = 0; y < height; y++)
            {
                int srcOffset = y * rowBytes;
                int dstOffset = 54 + (height - 1 - y) * rowBytes;
                Buffer.BlockCopy(bgra, srcOffset, bmp, dstOffset, rowBytes);
            }

            return bmp;
        }

        private static void WriteInt16(byte[] buffer, int offset, short value)
        {
            buffer[offset] = (byte)value;
            buffer[offset + 1] = (byte)(value >> 8);
        }

        /// <summary>
        /// Writes little-endian, low byte first, as the BMP header fields require.
        /// </summary>
        private static void WriteInt32(byte[] buffer, int offset, int value)
        {
            buffer[offset] = (byte)value;
            buffer[offset + 1] = (byte)(value >> 8);
            buffer[offset + 2] = (byte)(value >> 16);
            buffer[offset + 3] = (byte)(value >> 24);
        }
    }
}
