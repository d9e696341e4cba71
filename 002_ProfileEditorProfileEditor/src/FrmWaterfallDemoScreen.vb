''' <summary>
''' Shows a live preview of spectrum and waterfall colors and lets the user pick the six profile
''' colors used for them. Load reads the tab-separated "WfColors" profile line into six color items,
''' ties each item to a radio button and a swatch, builds a 147-button palette and then starts the
''' timer. Each tick copies the next of the 16 rows of the built-in sample table into fft_values and
''' repaints the spectrum trace and the scrolling waterfall, which maps each value through a 16-step
''' palette blended from the first five items. Picking a palette button rewrites the selected item
''' in place and rebuilds that palette, and the close button writes all six items back to the
''' profile.
''' </summary>
Public Class FrmWaterfallDemoScreen
    ''' <summary>
    ''' Sample data read as 16 rows of 240 byte values; the timer steps through the rows in turn and
    ''' wraps back to row 0 after row 15, so the preview loops.
    ''' </summary>
    Dim SampleFFT As Byte(,) =
        New Byte(,) _
            {{21, 27, 21, 32, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 17, 38, 36, 27, 34, 38, 38, 39, 40, 36, 44, 49, 46, 22, 34, 31, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 21, 27, 21, 32, 35, 35, 32, 36, 22, 34, 38, 43, 44, 42, 40, 51, 61, 71, 60, 43, 42, 41, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 17, 35, 37, 30, 22, 34, 44, 40, 44, 34, 54, 69, 94, 115, 130, 129, 100, 66, 44, 39, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 48, 50, 46, 50, 64, 106, 164, 185, 194, 194, 185, 164, 106, 57, 50, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 70, 73, 72, 88, 141, 204, 239, 255, 249, 235, 214, 187, 149, 96, 69, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28, 31, 27, 21, 27, 21, 32, 35, 35, 32, 31, 17, 35, 37, 30, 22, 32, 32, 28},
             {23, 30, 21, 32, 30, 33, 37, 28, 20, 39, 31, 30, 24, 35, 35, 31, 34, 22, 17, 30, 18, 34, 36, 29, 38, 30, 17, 31, 36, 26, 33, 45, 35, 40, 43, 38, 44, 47, 46, 28, 33, 30, 28, 35, 16, 28, 41, 26, 28, 38, 36, 34, 32, 32, 22, 33, 23, 33, 34, 33, 30, 26, 22, 21, 22, 30, 33, 34, 36, 41, 29, 33, 31, 36, 41, 35, 44, 55, 63, 71, 54, 46, 37, 39, 31, 32, 36, 36, 13, 36, 39, 34, 23, 29, 29, 32, 32, 28, 17, 31, 19, 27, 31, 39, 29, 29, 14, 39, 38, 28, 25, 32, 36, 41, 51, 40, 46, 70, 97, 115, 132, 127, 91, 59, 48, 32, 43, 32, 24, 30, 36, 28, 26, 31, 18, 30, 17, 28, 32, 41, 33, 27, 15, 37, 40, 28, 18, 33, 27, 33, 33, 28, 20, 48, 46, 42, 48, 65, 112, 163, 190, 189, 208, 167, 170, 97, 55, 54, 35, 30, 23, 28, 18, 29, 34, 41, 26, 34, 16, 31, 42, 27, 19, 34, 30, 27, 31, 26, 15, 25, 21, 34, 34, 35, 33, 77, 80, 74, 96, 150, 218, 232, 249, 252, 233, 192, 181, 159, 105, 78, 34, 34, 36, 32, 20, 33, 35, 29, 18, 34, 29, 26, 33, 29, 26, 29, 25, 29, 34, 39, 33, 26, 19, 34, 42, 27, 25, 33, 32, 25},
             {20, 29, 25, 37, 33, 38, 36, 32, 12, 33, 36, 30, 21, 31, 27, 30, 36, 21, 21, 26, 21, 28, 30, 31, 25, 34, 17, 43, 39, 31, 32, 36, 39, 42, 43, 30, 43, 49, 40, 17, 28, 27, 36, 31, 20, 30, 37, 26, 24, 28, 34, 28, 29, 25, 21, 26, 18, 33, 39, 28, 26, 25, 22, 29, 25, 29, 36, 39, 36, 33, 18, 35, 37, 47, 43, 44, 41, 55, 63, 76, 58, 37, 40, 43, 36, 40, 33, 26, 17, 39, 36, 33, 18, 39, 32, 30, 30, 22, 24, 28, 19, 34, 30, 29, 31, 29, 17, 34, 37, 33, 22, 38, 48, 46, 44, 34, 53, 66, 97, 107, 121, 127, 110, 63, 38, 36, 41, 32, 26, 29, 33, 26, 26, 22, 22, 25, 22, 29, 38, 37, 28, 36, 16, 33, 40, 31, 23, 34, 31, 25, 35, 25, 26, 46, 45, 54, 47, 61, 110, 158, 187, 204, 194, 182, 172, 97, 55, 49, 28, 23, 20, 31, 22, 30, 33, 35, 32, 30, 22, 32, 34, 35, 25, 32, 30, 30, 33, 25, 18, 31, 21, 34, 32, 37, 36, 65, 76, 77, 95, 144, 210, 255, 248, 255, 227, 232, 193, 147, 99, 74, 35, 38, 38, 35, 18, 39, 38, 26, 20, 27, 31, 27, 32, 29, 27, 25, 20, 33, 40, 35, 35, 33, 16, 34, 38, 33, 21, 29, 35, 25},
             {19, 31, 19, 32, 33, 32, 34, 28, 23, 37, 43, 29, 24, 35, 39, 24, 30, 25, 25, 32, 18, 29, 32, 37, 35, 32, 18, 45, 37, 25, 32, 30, 39, 37, 42, 34, 48, 55, 38, 18, 38, 34, 36, 28, 16, 36, 41, 34, 18, 35, 31, 26, 27, 22, 25, 23, 20, 34, 36, 37, 31, 26, 19, 27, 21, 39, 33, 34, 30, 34, 23, 38, 36, 46, 41, 41, 41, 53, 59, 70, 63, 44, 43, 36, 36, 38, 29, 32, 16, 38, 43, 33, 21, 29, 31, 26, 35, 25, 18, 28, 21, 31, 32, 34, 37, 35, 14, 37, 41, 30, 16, 38, 47, 45, 40, 34, 50, 63, 95, 126, 121, 116, 96, 73, 41, 37, 37, 34, 19, 25, 36, 28, 32, 22, 21, 29, 18, 30, 34, 37, 36, 31, 14, 39, 36, 32, 19, 28, 26, 29, 29, 23, 19, 47, 51, 45, 46, 65, 107, 176, 170, 182, 181, 182, 164, 99, 52, 48, 28, 31, 24, 22, 23, 30, 37, 33, 32, 32, 13, 34, 34, 30, 28, 35, 31, 24, 24, 33, 25, 29, 27, 30, 32, 32, 33, 69, 71, 71, 91, 147, 202, 225, 255, 254, 228, 206, 185, 155, 99, 62, 32, 37, 35, 32, 19, 36, 36, 31, 21, 26, 33, 29, 27, 21, 17, 26, 21, 29, 42, 35, 32, 33, 16, 35, 34, 31, 17, 27, 29, 29},
             {19, 32, 23, 27, 37, 35, 34, 25, 15, 36, 38, 28, 20, 33, 33, 22, 29, 30, 26, 23, 20, 31, 34, 30, 29, 25, 21, 41, 30, 28, 34, 39, 36, 41, 38, 30, 38, 50, 43, 19, 36, 26, 32, 36, 21, 38, 34, 31, 19, 33, 30, 33, 36, 30, 17, 22, 19, 28, 40, 38, 30, 28, 20, 24, 27, 34, 42, 32, 38, 33, 23, 28, 43, 49, 42, 42, 38, 47, 60, 72, 57, 46, 46, 42, 31, 33, 36, 33, 17, 33, 37, 27, 22, 32, 28, 31, 37, 25, 21, 26, 25, 40, 31, 35, 36, 35, 12, 36, 39, 26, 27, 31, 40, 40, 39, 32, 55, 81, 99, 121, 121, 127, 99, 61, 43, 41, 42, 31, 25, 28, 26, 24, 36, 31, 17, 30, 22, 33, 35, 34, 31, 33, 19, 37, 37, 31, 22, 35, 29, 26, 27, 32, 22, 46, 55, 47, 53, 67, 103, 157, 199, 204, 197, 188, 158, 115, 58, 55, 35, 28, 22, 30, 22, 33, 39, 38, 26, 30, 17, 41, 37, 30, 21, 31, 34, 27, 30, 29, 14, 25, 18, 29, 34, 37, 29, 71, 81, 77, 95, 141, 201, 225, 255, 239, 253, 226, 205, 143, 98, 70, 31, 32, 35, 29, 17, 32, 33, 29, 23, 34, 27, 28, 32, 25, 20, 30, 25, 28, 36, 38, 28, 27, 13, 38, 34, 35, 19, 28, 31, 29},
             {23, 22, 16, 38, 35, 32, 31, 27, 22, 38, 33, 28, 21, 26, 33, 27, 33, 30, 18, 28, 23, 38, 38, 31, 28, 32, 22, 43, 38, 23, 41, 34, 37, 39, 39, 33, 47, 52, 45, 25, 37, 32, 31, 29, 20, 35, 42, 29, 27, 34, 36, 33, 33, 29, 23, 34, 17, 29, 29, 35, 30, 31, 25, 27, 21, 31, 32, 31, 32, 40, 24, 32, 35, 45, 45, 38, 38, 52, 58, 62, 63, 43, 45, 40, 31, 37, 26, 25, 21, 31, 36, 29, 22, 28, 33, 32, 29, 24, 18, 32, 16, 28, 41, 38, 29, 28, 14, 30, 31, 31, 15, 34, 47, 38, 45, 34, 61, 68, 82, 111, 129, 114, 94, 62, 45, 39, 38, 36, 19, 29, 25, 25, 31, 26, 25, 33, 15, 30, 36, 40, 28, 37, 17, 38, 43, 32, 22, 30, 31, 29, 32, 30, 14, 45, 56, 45, 44, 69, 108, 149, 188, 193, 174, 180, 157, 102, 49, 48, 30, 23, 22, 28, 21, 30, 32, 31, 32, 32, 15, 29, 41, 32, 19, 32, 28, 31, 35, 23, 26, 31, 18, 34, 38, 37, 36, 68, 74, 76, 93, 137, 199, 255, 227, 255, 255, 223, 182, 141, 92, 61, 31, 39, 27, 28, 19, 33, 39, 31, 19, 32, 28, 31, 33, 24, 19, 33, 18, 33, 33, 41, 34, 30, 15, 36, 38, 29, 24, 27, 35, 30},
             {20, 29, 17, 33, 34, 33, 33, 31, 17, 41, 44, 34, 16, 29, 31, 28, 31, 26, 20, 29, 24, 38, 30, 35, 36, 26, 13, 38, 35, 21, 37, 38, 33, 37, 44, 38, 41, 51, 41, 25, 34, 29, 30, 35, 16, 33, 41, 24, 19, 31, 31, 22, 26, 21, 23, 25, 25, 34, 39, 38, 32, 29, 25, 29, 22, 29, 42, 34, 31, 35, 27, 31, 37, 41, 43, 37, 37, 52, 54, 71, 63, 45, 45, 41, 34, 38, 32, 30, 18, 34, 38, 32, 24, 36, 37, 27, 25, 27, 18, 28, 16, 31, 32, 40, 37, 29, 23, 28, 43, 24, 18, 27, 41, 37, 49, 32, 53, 64, 95, 110, 142, 117, 102, 66, 42, 43, 34, 31, 22, 34, 34, 26, 30, 28, 18, 30, 23, 29, 34, 34, 31, 35, 16, 35, 37, 31, 23, 30, 31, 30, 33, 23, 19, 48, 46, 40, 58, 56, 108, 167, 163, 206, 188, 164, 174, 117, 49, 48, 34, 23, 22, 32, 23, 37, 42, 41, 34, 31, 22, 34, 34, 35, 19, 27, 37, 32, 36, 26, 26, 23, 21, 30, 31, 36, 36, 69, 76, 70, 90, 136, 188, 221, 255, 247, 222, 214, 181, 132, 92, 73, 40, 37, 35, 28, 18, 37, 42, 32, 21, 26, 30, 28, 31, 33, 25, 25, 20, 26, 33, 33, 30, 30, 20, 31, 42, 29, 24, 31, 37, 22},
             {17, 23, 24, 27, 36, 38, 30, 29, 18, 38, 33, 30, 22, 36, 34, 26, 33, 26, 16, 31, 25, 30, 35, 31, 28, 35, 16, 39, 31, 25, 41, 37, 41, 35, 37, 29, 45, 51, 46, 20, 30, 33, 28, 28, 16, 33, 34, 27, 18, 37, 33, 31, 36, 25, 20, 31, 19, 33, 39, 40, 34, 33, 16, 25, 21, 34, 28, 30, 28, 31, 28, 31, 41, 40, 43, 44, 47, 52, 58, 71, 58, 39, 45, 47, 33, 40, 28, 36, 17, 29, 30, 30, 21, 38, 30, 23, 37, 24, 18, 24, 24, 37, 34, 36, 34, 26, 11, 41, 34, 32, 23, 35, 43, 42, 48, 33, 62, 61, 90, 109, 125, 124, 102, 70, 43, 39, 33, 25, 17, 34, 37, 27, 36, 28, 19, 32, 17, 36, 39, 37, 30, 36, 13, 38, 31, 24, 23, 29, 34, 31, 29, 29, 23, 47, 53, 46, 48, 59, 109, 172, 190, 197, 182, 200, 161, 105, 63, 51, 30, 31, 18, 31, 23, 34, 35, 38, 29, 30, 18, 37, 34, 29, 25, 29, 32, 25, 38, 23, 20, 29, 25, 34, 30, 36, 28, 68, 75, 67, 100, 155, 213, 214, 248, 230, 236, 196, 191, 145, 90, 60, 33, 36, 32, 31, 21, 35, 39, 29, 27, 25, 35, 30, 30, 33, 22, 26, 21, 35, 41, 37, 29, 28, 20, 34, 32, 25, 22, 30, 33, 32},
             {25, 24, 20, 28, 38, 36, 27, 31, 18, 32, 44, 27, 25, 33, 35, 24, 34, 28, 20, 20, 22, 34, 35, 36, 33, 32, 13, 39, 38, 21, 30, 39, 45, 42, 39, 37, 50, 42, 45, 21, 28, 29, 32, 30, 20, 33, 36, 26, 28, 36, 32, 27, 30, 30, 25, 27, 22, 34, 40, 29, 27, 33, 19, 29, 27, 38, 40, 33, 34, 43, 24, 31, 34, 46, 46, 48, 32, 47, 56, 70, 61, 42, 44, 36, 36, 37, 39, 36, 19, 37, 32, 24, 23, 30, 28, 21, 31, 28, 27, 21, 16, 37, 35, 37, 30, 37, 17, 43, 42, 35, 20, 30, 42, 43, 47, 28, 51, 74, 99, 104, 125, 140, 99, 74, 43, 39, 41, 35, 28, 32, 31, 21, 28, 28, 20, 31, 24, 33, 38, 30, 26, 30, 17, 34, 37, 29, 22, 30, 34, 25, 33, 31, 24, 47, 45, 39, 53, 71, 112, 162, 195, 177, 194, 205, 176, 109, 54, 55, 30, 24, 25, 29, 27, 30, 32, 33, 28, 28, 17, 39, 38, 32, 17, 26, 35, 27, 37, 28, 23, 25, 23, 28, 34, 32, 38, 72, 72, 66, 90, 142, 193, 223, 254, 255, 243, 221, 170, 142, 102, 61, 35, 37, 37, 27, 15, 32, 35, 33, 19, 35, 26, 24, 25, 23, 15, 26, 20, 32, 33, 30, 27, 25, 12, 38, 42, 33, 29, 38, 31, 30},
             {15, 26, 19, 39, 39, 37, 30, 36, 18, 37, 31, 30, 20, 32, 33, 24, 29, 26, 20, 26, 18, 26, 37, 36, 32, 30, 16, 35, 34, 32, 39, 46, 40, 31, 42, 30, 47, 49, 46, 22, 29, 30, 34, 34, 22, 41, 34, 26, 17, 30, 28, 34, 37, 30, 24, 24, 22, 39, 37, 42, 35, 25, 15, 31, 24, 34, 32, 35, 37, 33, 22, 35, 46, 36, 41, 40, 43, 55, 61, 65, 61, 45, 45, 33, 36, 32, 28, 30, 20, 29, 32, 28, 20, 34, 39, 30, 33, 28, 21, 28, 21, 35, 28, 34, 28, 32, 17, 37, 37, 30, 18, 40, 40, 39, 45, 31, 47, 65, 91, 111, 137, 124, 93, 63, 40, 35, 41, 30, 23, 28, 30, 26, 27, 26, 15, 28, 15, 34, 39, 35, 33, 31, 21, 34, 35, 33, 26, 25, 31, 29, 29, 25, 19, 50, 52, 42, 44, 62, 110, 170, 183, 206, 198, 204, 175, 108, 59, 53, 35, 27, 23, 25, 17, 36, 30, 34, 27, 27, 14, 34, 36, 30, 26, 28, 31, 28, 34, 21, 16, 28, 18, 32, 38, 33, 35, 80, 71, 77, 85, 147, 208, 255, 255, 255, 238, 211, 182, 150, 91, 60, 36, 30, 36, 35, 20, 37, 29, 26, 19, 30, 31, 22, 32, 31, 20, 26, 24, 28, 31, 35, 27, 28, 14, 30, 34, 27, 18, 26, 30, 25},
             {16, 29, 20, 35, 28, 30, 26, 35, 13, 36, 35, 35, 18, 32, 35, 26, 30, 28, 24, 27, 20, 31, 33, 32, 32, 27, 16, 35, 37, 27, 38, 34, 32, 38, 44, 33, 44, 57, 52, 26, 34, 29, 28, 27, 18, 34, 39, 28, 25, 37, 35, 21, 30, 23, 23, 29, 16, 26, 40, 33, 38, 29, 23, 29, 22, 34, 31, 33, 31, 34, 21, 31, 39, 44, 43, 46, 42, 48, 59, 78, 62, 51, 41, 46, 33, 31, 28, 36, 14, 39, 41, 27, 24, 40, 37, 22, 34, 26, 19, 21, 18, 31, 32, 36, 32, 33, 16, 40, 36, 27, 23, 36, 44, 38, 45, 34, 60, 75, 92, 112, 124, 135, 89, 71, 51, 36, 30, 27, 20, 31, 35, 27, 31, 29, 19, 27, 15, 28, 35, 30, 30, 33, 21, 37, 32, 33, 23, 26, 32, 25, 27, 26, 17, 48, 49, 48, 48, 70, 96, 171, 172, 203, 182, 179, 184, 109, 63, 43, 33, 30, 21, 30, 23, 28, 33, 39, 28, 32, 16, 37, 37, 32, 19, 36, 28, 26, 23, 30, 19, 24, 26, 32, 41, 36, 33, 78, 75, 80, 89, 142, 191, 222, 248, 255, 214, 220, 177, 140, 84, 66, 40, 37, 35, 35, 18, 39, 39, 33, 21, 37, 33, 28, 33, 24, 22, 26, 25, 37, 29, 33, 28, 32, 22, 34, 33, 23, 28, 27, 32, 26},
             {15, 29, 23, 36, 37, 39, 31, 36, 16, 29, 38, 29, 22, 34, 38, 27, 37, 31, 25, 24, 23, 30, 35, 38, 31, 34, 14, 42, 39, 32, 36, 42, 38, 33, 40, 36, 43, 48, 45, 21, 39, 38, 29, 37, 15, 40, 35, 24, 25, 32, 31, 23, 29, 25, 17, 24, 17, 31, 33, 35, 32, 26, 17, 25, 19, 27, 30, 36, 26, 40, 19, 37, 35, 38, 45, 47, 39, 47, 57, 74, 55, 39, 42, 41, 36, 41, 28, 31, 22, 36, 31, 31, 26, 35, 36, 23, 30, 24, 27, 28, 24, 29, 39, 40, 31, 32, 15, 32, 30, 28, 21, 41, 47, 40, 37, 34, 53, 65, 90, 115, 129, 117, 92, 65, 40, 45, 33, 33, 22, 29, 32, 28, 33, 23, 20, 31, 22, 29, 33, 38, 28, 32, 22, 34, 44, 29, 24, 33, 35, 21, 27, 26, 23, 42, 50, 53, 49, 57, 107, 184, 191, 184, 177, 187, 163, 112, 49, 43, 27, 30, 23, 30, 26, 33, 34, 33, 31, 27, 20, 39, 36, 31, 22, 33, 32, 27, 29, 27, 22, 25, 18, 24, 32, 32, 31, 73, 65, 78, 95, 129, 189, 230, 255, 236, 236, 208, 174, 159, 87, 71, 40, 27, 29, 25, 16, 32, 39, 34, 19, 34, 32, 26, 29, 26, 22, 28, 18, 33, 31, 34, 31, 35, 15, 36, 38, 33, 20, 34, 38, 31},
             {25, 27, 20, 30, 36, 28, 25, 33, 13, 29, 34, 30, 24, 34, 35, 28, 28, 30, 18, 22, 23, 32, 37, 32, 31, 36, 11, 40, 42, 28, 40, 31, 39, 34, 44, 37, 52, 48, 49, 22, 31, 27, 31, 26, 16, 41, 39, 27, 26, 31, 32, 26, 30, 33, 18, 25, 24, 31, 34, 31, 30, 26, 20, 27, 19, 34, 37, 30, 38, 34, 22, 37, 31, 45, 43, 39, 45, 47, 61, 78, 57, 42, 45, 43, 39, 37, 34, 32, 21, 35, 38, 35, 26, 31, 26, 25, 30, 25, 20, 24, 23, 30, 35, 36, 35, 32, 21, 42, 40, 23, 17, 32, 41, 43, 46, 38, 52, 71, 107, 126, 137, 132, 95, 57, 46, 37, 37, 34, 20, 28, 29, 29, 33, 28, 25, 27, 19, 39, 34, 35, 38, 31, 20, 38, 41, 31, 19, 28, 34, 33, 28, 31, 19, 45, 56, 49, 43, 64, 93, 172, 198, 193, 182, 205, 176, 113, 54, 49, 34, 24, 26, 24, 20, 29, 34, 37, 32, 31, 15, 40, 36, 31, 24, 40, 30, 28, 36, 29, 20, 27, 21, 34, 34, 38, 33, 70, 82, 75, 87, 150, 216, 221, 229, 255, 255, 205, 167, 143, 109, 71, 31, 37, 35, 24, 20, 36, 37, 30, 21, 38, 32, 24, 33, 32, 17, 26, 17, 36, 35, 38, 38, 29, 13, 29, 43, 24, 22, 25, 34, 25},
             {16, 29, 17, 36, 33, 32, 34, 32, 15, 39, 45, 24, 27, 26, 32, 31, 33, 25, 25, 32, 25, 31, 35, 40, 29, 26, 16, 36, 42, 26, 29, 44, 41, 38, 34, 31, 39, 48, 44, 27, 35, 29, 35, 37, 15, 31, 35, 31, 26, 33, 36, 29, 33, 25, 18, 23, 21, 34, 34, 31, 32, 26, 26, 21, 23, 28, 35, 42, 29, 33, 19, 41, 40, 35, 45, 50, 46, 51, 61, 69, 56, 38, 37, 39, 34, 29, 33, 26, 14, 34, 35, 26, 20, 34, 29, 23, 34, 29, 20, 34, 22, 29, 34, 32, 37, 29, 22, 34, 38, 32, 21, 33, 46, 39, 40, 29, 61, 62, 97, 124, 132, 124, 98, 67, 44, 39, 38, 25, 27, 29, 37, 25, 29, 29, 23, 26, 21, 36, 31, 40, 36, 29, 18, 31, 33, 34, 25, 30, 29, 27, 25, 24, 23, 50, 49, 46, 56, 66, 104, 172, 188, 185, 215, 187, 164, 118, 63, 46, 30, 30, 26, 24, 26, 36, 29, 36, 30, 29, 14, 42, 40, 29, 17, 30, 31, 33, 27, 28, 15, 22, 20, 33, 35, 36, 29, 75, 70, 77, 90, 140, 187, 229, 248, 245, 237, 230, 195, 132, 91, 67, 39, 34, 31, 32, 23, 33, 36, 30, 24, 37, 31, 27, 28, 23, 19, 31, 24, 35, 36, 40, 32, 28, 21, 38, 37, 28, 19, 39, 30, 32},
             {20, 27, 20, 39, 39, 30, 36, 29, 20, 39, 44, 26, 21, 33, 33, 30, 34, 24, 19, 21, 24, 32, 34, 40, 35, 27, 16, 37, 40, 25, 29, 41, 33, 38, 39, 43, 50, 47, 47, 20, 29, 33, 34, 32, 21, 34, 38, 35, 28, 27, 32, 27, 29, 25, 15, 29, 21, 30, 30, 36, 34, 34, 23, 27, 16, 35, 41, 32, 34, 36, 20, 31, 37, 42, 46, 44, 40, 57, 65, 74, 68, 46, 39, 39, 43, 35, 30, 32, 19, 34, 38, 36, 26, 29, 25, 30, 36, 28, 27, 26, 17, 34, 29, 42, 34, 27, 22, 36, 39, 27, 23, 28, 47, 38, 47, 30, 53, 61, 106, 103, 124, 116, 106, 64, 42, 39, 40, 32, 19, 31, 33, 26, 28, 26, 17, 32, 22, 32, 32, 31, 30, 38, 16, 32, 40, 25, 18, 33, 36, 30, 35, 26, 16, 47, 53, 40, 48, 63, 104, 162, 178, 188, 196, 187, 165, 94, 66, 54, 32, 28, 17, 24, 18, 27, 27, 37, 36, 33, 18, 34, 34, 33, 26, 33, 29, 31, 26, 30, 23, 23, 18, 36, 41, 32, 25, 62, 73, 64, 80, 125, 187, 230, 255, 228, 213, 227, 202, 139, 87, 65, 37, 41, 28, 35, 18, 38, 32, 31, 26, 33, 31, 22, 27, 22, 17, 22, 18, 37, 35, 30, 28, 34, 12, 31, 34, 30, 21, 30, 29, 23},
             {21, 33, 19, 28, 37, 36, 36, 25, 21, 30, 42, 30, 24, 34, 34, 26, 31, 31, 16, 29, 24, 35, 33, 41, 34, 32, 18, 35, 38, 32, 37, 39, 36, 35, 39, 28, 36, 46, 40, 23, 32, 35, 28, 28, 17, 38, 38, 25, 18, 31, 30, 34, 32, 24, 16, 26, 25, 37, 36, 30, 37, 30, 26, 25, 18, 38, 34, 31, 34, 34, 21, 37, 39, 47, 44, 42, 36, 50, 61, 72, 65, 49, 47, 42, 33, 33, 34, 31, 18, 33, 38, 31, 25, 37, 31, 29, 34, 26, 16, 25, 25, 34, 33, 41, 28, 33, 12, 36, 33, 27, 28, 34, 45, 37, 38, 31, 58, 63, 95, 119, 136, 128, 89, 60, 46, 31, 39, 24, 17, 32, 32, 22, 31, 28, 20, 23, 18, 32, 37, 30, 34, 33, 17, 34, 39, 33, 18, 29, 28, 24, 35, 34, 20, 43, 60, 47, 49, 62, 113, 169, 196, 182, 203, 187, 172, 104, 56, 44, 34, 27, 21, 25, 23, 31, 37, 37, 36, 31, 17, 41, 36, 35, 22, 32, 40, 21, 32, 29, 22, 25, 26, 33, 41, 36, 37, 72, 69, 73, 88, 155, 217, 225, 255, 255, 255, 198, 193, 142, 96, 70, 35, 36, 34, 33, 14, 32, 32, 26, 27, 29, 31, 34, 31, 27, 19, 28, 25, 29, 37, 39, 30, 28, 11, 37, 37, 31, 23, 26, 33, 29}}

    ''' <summary>
    ''' The row currently on screen, one Integer per column 0 to 239, filled by the timer and read
    ''' by both Paint handlers.
    ''' </summary>
    Dim fft_values(239) As Integer
    ''' <summary>
    ''' Only ever 100 here; View_FFT_Paint turns it into the x position of the vertical marker line.
    ''' </summary>
    Dim MarkerPosition As UInteger = 100
    ''' <summary>
    ''' Counts timer ticks; it is masked to 0..15 before use, so letting it grow is harmless for row
    ''' selection.
    ''' </summary>
    Dim SampleCounter As Integer

    ''' <summary>
    ''' The 16-step waterfall palette, rebuilt by setup_wf_area_color; View_Wf_Paint indexes it with
    ''' a sample value divided by 16.
    ''' </summary>
    Dim wf_colors(15) As Color
    Dim PenWhite As New System.Drawing.Pen(Color.White, 1)
    Dim PenWhite2 As New System.Drawing.Pen(Color.White, 2)
    Dim PenMarker As New System.Drawing.Pen(Color.Lime, 3)
    ''' <summary>
    ''' Waterfall history, one 1-pixel-high bitmap per painted row, oldest first; it is capped at
    ''' the picture height and trimmed bitmaps are disposed.
    ''' </summary>
    Dim bitmaps As New System.Collections.Generic.List(Of Bitmap)
    ''' <summary>
    ''' Filled in Load in the same order as WorkColorItems1, so index 5 is the marker button, both
    ''' here and in PictureBoxs.
    ''' </summary>
    Dim RadioButtons As RadioButton()
    Dim PictureBoxs As PictureBox()
    ''' <summary>
    ''' The six colors being edited: entries 0 to 4 are the waterfall levels from low to high, and
    ''' entry 5 is the marker line color.
    ''' </summary>
    Dim WorkColorItems1 As WorkColorItems()
    ''' <summary>
    ''' Source of the palette buttons; InitializeColorPallet reads entries 0 to 146 from it, 21 per
    ''' row across 7 rows.
    ''' </summary>
    Dim ColorTable As ColorParameterTable() = ColorItemList.GetParameterTable()
    ''' <summary>
    ''' The item now being edited. It is the same object as one entry of WorkColorItems1 and the
    ''' Tags, so writing to it changes what the timer and the saved profile see.
    ''' </summary>
    Private ColorItem1 As WorkColorItems
    ''' <summary>
    ''' Check mark image, shared by every palette button; MarkSelectedColor puts it on whichever
    ''' buttons match the selected color name.
    ''' </summary>
    Private _CheckMark As Bitmap

    Private Sub WaterfallDemoScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set work colors
        Dim work As List(Of String) = General.FindInProfileList("WfColors")
        ' Collects one WorkColorItems per color field of the first "WfColors" profile line.
        Dim work2 As New List(Of WorkColorItems)
        ' Field 0 of the line is skipped by the loop below; button_Close_Click writes the key
        ' "WfColors" in that field, followed by the six color fields.
        Dim items As String() = work(0).SplitTab()
        For i As Integer = 1 To items.Length - 1
            ' Each field is used twice: once parsed directly as a color, and once looked up in the
            ' color list, which supplies the item's name.
            Dim WorkItem As New WorkColorItems(General.ConvertHexStringToColor(items(i)), ColorItemList.FindByHpdb(items(i)))
            work2.Add(WorkItem)
        Next

        WorkColorItems1 = work2.ToArray()

        ' The code below indexes items 0 to 5 directly, so any other count closes the form before
        ' the controls are wired or the timer starts.
        If WorkColorItems1.Length <> 6 Then
            Me.Close()
            MyBase.Dispose()
        Else
            ' Order matters: position i in RadioButtons, PictureBoxs and WorkColorItems1 must
            ' refer to the same color, with the marker last.
            RadioButtons = {radioButton_WF1, radioButton_WF2, radioButton_WF3, radioButton_WF4, radioButton_WF5,
                            radioButton_Maker}
            PictureBoxs = {pictureBox_WF1, pictureBox_WF2, pictureBox_WF3, pictureBox_WF4, pictureBox_WF5,
                           pictureBox_MK}
            ' The Tags hold references to the same item objects as WorkColorItems1, so an edit
            ' made through a Tag shows up in the array, and the timer's swatch update picks it up.
            For i As Integer = 0 To WorkColorItems1.Length - 1
                RadioButtons(i).Tag = WorkColorItems1(i)
                PictureBoxs(i).Tag = WorkColorItems1(i)
            Next

            ' Must come before SetItem, because MarkSelectedColor reads the palette buttons from
            ' groupBox1.Controls and uses _CheckMark, and both are created here.
            InitializeColorPallet()

            ' Checking the button raises CheckedChanged only if it was not already checked, so
            ' SetItem is also called directly on the next lines to set the caption and check mark
            ' in every case.
            RadioButtons(0).Checked = True
            Label1.Text = RadioButtons(0).Text
            SetItem(TryCast(RadioButtons(0).Tag, WorkColorItems))
            ' wf_colors must be filled before the timer starts, because the first waterfall paint
            ' reads it.
            setup_wf_area_color()
            Timer1.Start()
        End If
    End Sub

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The marker pen is recreated only when item 5's color differs from it, which avoids
        ' building a new pen on every tick.
        If (PenMarker.Color <> WorkColorItems1(5).ColorCode) Then
            PenMarker = New Pen(WorkColorItems1(5).ColorCode, 3)
        End If

        ' Each swatch is brought up to date with its item, which also reflects edits made through
        ' the palette or Reset.
        For Each pictureBox As PictureBox In PictureBoxs
            Dim ColorItem As WorkColorItems = DirectCast(pictureBox.Tag, WorkColorItems)
            If (pictureBox.BackColor <> ColorItem.ColorCode) Then pictureBox.BackColor = ColorItem.ColorCode
        Next

        Dim cnt As Integer
        ' Keeps the row index in 0..15; for example, a counter of 17 becomes 1, so the sample rows
        ' repeat in a cycle of 16.
        SampleCounter = SampleCounter And 15
        For cnt = 0 To 239 Step 1
            fft_values(cnt) = SampleFFT(SampleCounter, cnt)
        Next
        ' Refresh paints both views at once; View_Wf_Paint adds the new row to its history during
        ' that paint.
        View_FFT.Refresh()
        View_Wf.Refresh()
        SampleCounter += 1
    End Sub

    Private Sub View_FFT_Paint(sender As Object, e As PaintEventArgs) Handles View_FFT.Paint
        Dim width As Integer = View_FFT.Size.Width
        Dim height As Integer = View_FFT.Size.Height
        ' VB's / returns a Double, and assigning it to an Integer rounds to the nearest value with
        ' ties going to even. A 480-pixel view gives 2 pixels per column, and 360 pixels gives
        ' 1.5, which also rounds to 2.
        Dim offset As Integer = width / 240

        ' Draws the horizontal grid lines at each eighth of the height, stopping before the bottom
        ' edge. A height of 200 gives lines at 25, 50 and so on up to 175.
        Dim i As Integer = height / 8
        While i < height
            e.Graphics.DrawLine(PenWhite, 0, i, width, i)
            i = i + height / 8
        End While

        ' Same pattern for the vertical grid: three lines at the quarter, half and three-quarter
        ' widths.
        Dim j As Integer = width / 4
        While j < width
            e.Graphics.DrawLine(PenWhite, j, 0, j, height)
            j = j + width / 4
        End While

        ' Each sample column is 2 pixels wide, so the marker sits at twice its position, moved
        ' back 3 pixels to centre the 3-pixel pen. With 100 this gives x = 197. Negative results
        ' are clamped to 0, and results past the right edge are drawn at width - 3.
        Dim linePos As Integer = MarkerPosition * 2 - 3
        If (linePos < 0) Then linePos = 0
        If (linePos > width) Then linePos = width - 3
        e.Graphics.DrawLine(PenMarker, linePos, 0, linePos, height)

        ' Connects the 240 values with 239 segments, so the last index read is cnt + 1 = 239.
        For cnt As Integer = 0 To 238 Step 1
            Dim offset1 As Integer = cnt * offset
            Dim offset2 As Integer = (cnt + 1) * offset
            ' Flips the value so that larger values are drawn higher: 255 lands at y = 0, and 0
            ' lands at height*255/256, just above the bottom. For a 256-pixel view, a value of 35
            ' is drawn at y = 220.
            Dim y1 As Integer = height * (255 - fft_values(cnt)) / 256
            Dim y2 As Integer = height * (255 - fft_values(cnt + 1)) / 256
            Dim point1 As New Point(offset1, y1)
            Dim point2 As New Point(offset2, y2)
            e.Graphics.DrawLine(PenWhite2, point1, point2)
        Next
    End Sub

    Private Sub View_Wf_Paint(sender As Object, e As PaintEventArgs) Handles View_Wf.Paint
        Dim picBox As PictureBox = TryCast(sender, PictureBox)
        Dim width As Integer = picBox.Size.Width
        Dim height As Integer = picBox.Size.Height

        ' One new waterfall row as wide as the picture. The two SetPixel calls per value below
        ' write x up to 479, so the picture must be at least 480 pixels wide.
        Dim bitmap As New Bitmap(width, 1)

        For i As Integer = 0 To 239 Step 1
            ' The value is divided by 16 and rounded, with ties going to even, to pick a palette
            ' step: 35 gives 2.1875, which becomes 2; 40 gives 2.5, which also becomes 2; 255
            ' gives 15.94, which rounds to 16 and is clamped to 15 below.
            Dim wf As Integer = fft_values(i) / 16
            If wf > 15 Then wf = 15

            bitmap.SetPixel(i * 2, 0, wf_colors(wf))
            bitmap.SetPixel(i * 2 + 1, 0, wf_colors(wf))
        Next
        ' A row is added on every Paint of View_Wf, whether the timer triggered it or the window
        ' was simply repainted.
        bitmaps.Add(bitmap)
        ' The history is kept to one row per pixel of height, and the oldest bitmap is disposed as
        ' it is dropped.
        If (bitmaps.Count > height) Then
            bitmaps(0).Dispose()
            bitmaps.RemoveAt(0)
        End If

        ' Rows are stored oldest first and drawn from the bottom row upward, so the newest row is
        ' always at y = 0 and older rows move down by one pixel per paint. Each row keeps the
        ' colors it was drawn with, even after the palette changes.
        Dim x As Integer = bitmaps.Count - 1
        For Each bm As Bitmap In bitmaps
            e.Graphics.DrawImage(bm, 0, x, width, 1)
            x -= 1
        Next
    End Sub

    Private Sub radioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles radioButton_WF1.CheckedChanged,
                                                                                      radioButton_WF2.CheckedChanged,
                                                                                      radioButton_WF3.CheckedChanged,
                                                                                      radioButton_WF4.CheckedChanged,
                                                                                      radioButton_WF5.CheckedChanged,
                                                                                      radioButton_Maker.CheckedChanged
        Dim radio As RadioButton = TryCast(sender, RadioButton)

        ' CheckedChanged fires both for the button that was unchecked and for the one that was
        ' checked; only the newly checked one is acted on.
        If (radio.Checked) Then
            ' A null Tag means Load has not wired this button yet, so nothing is selected.
            If (radio.Tag IsNot Nothing) Then
                Label1.Text = radio.Text
                SetItem(TryCast(radio.Tag, WorkColorItems))
            End If
        End If
    End Sub

    Public Sub setup_wf_area_color()
        ' Only items 0 to 4 feed the waterfall palette; item 5, the marker color, is not used
        ' here.
        Dim level As Color() = {WorkColorItems1(0).ColorCode, WorkColorItems1(1).ColorCode, WorkColorItems1(2).ColorCode,
                                WorkColorItems1(3).ColorCode, WorkColorItems1(4).ColorCode}
        Dim cnt1 As Integer = 0
        ' Each pass blends one pair of neighbouring levels. The channels are held as Integer so
        ' that weighted sums up to 255*3 do not overflow a Byte.
        For cnt As Integer = 1 To 4 Step 1
            Dim dtr1 As Integer = level(cnt - 1).R
            Dim dtg1 As Integer = level(cnt - 1).G
            Dim dtb1 As Integer = level(cnt - 1).B
            Dim dtr2 As Integer = level(cnt).R
            Dim dtg2 As Integer = level(cnt).G
            Dim dtb2 As Integer = level(cnt).B
            ' The pure level color is stored at the start of each pair except when the pair starts
            ' at level 2. That level appears only through its blends with the neighbouring levels.
            If (cnt - 1 <> 2) Then
                ' Increment returns the new count, and cnt1 - 1 is then the old count, so Math.Min
                ' yields the old count. The result is a post-increment: it writes at the current
                ' slot, then advances. Slots 0, 4 and 11 get levels 0, 1 and 3.
                wf_colors(Math.Min(Threading.Interlocked.Increment(cnt1), cnt1 - 1)) = level(cnt - 1)
            End If
            For cnt2 As Integer = 0 To 2 Step 1
                ' Makes three steps between the two levels, with weights of 3:1, 2:2 and 1:3 out
                ' of 4, filling slots 1 to 3, 5 to 7, 8 to 10 and 12 to 14. For example, going
                ' from black to blue (0,0,255) gives blue values of 64, 128 (127.5 rounded to
                ' even) and 191. The weighted mean never goes above 255, so the And 255 does not
                ' change it.
                Dim cr As Integer = CInt((dtr1 * (3 - cnt2) + dtr2 * (cnt2 + 1)) / 4) And 255
                Dim cg As Integer = CInt((dtg1 * (3 - cnt2) + dtg2 * (cnt2 + 1)) / 4) And 255
                Dim cb As Integer = CInt((dtb1 * (3 - cnt2) + dtb2 * (cnt2 + 1)) / 4) And 255
                wf_colors(Math.Min(Threading.Interlocked.Increment(cnt1), cnt1 - 1)) = Color.FromArgb(cr, cg, cb)
            Next
        Next
        ' Slot 15, the highest step, is the pure top level.
        wf_colors(15) = level(4)
        ' Shifts slots 0 to 2 up by one, so the level-0 color fills both slots 0 and 1 and the 1:3
        ' blend is dropped. In the black-to-blue example, slots 0 to 3 become black, black, 64 and
        ' 128.
        wf_colors(3) = wf_colors(2)
        wf_colors(2) = wf_colors(1)
        wf_colors(1) = wf_colors(0)
    End Sub

    Private Sub InitializeColorPallet()
        ' One shared tooltip shows each button's display name after a 200 ms delay.
        Dim toolTip As New ToolTip
        toolTip.InitialDelay = 200
        toolTip.ReshowDelay = 100

        Dim typ As Integer
        Dim ofsX As Integer = 3
        Dim ofsY As Integer = 19
        Dim ofs As Integer
        ' Lays out 7 rows of 21 buttons, each 26x36 on a 27x37 pitch, starting at (3,19). The
        ' buttons take ColorTable entries 0 to 146 in row order, and that order is what
        ' MarkSelectedColor relies on when it indexes them.
        For typ = 0 To 6
            For i As Integer = 0 To 20
                Dim MyColor As ColorButtons = New ColorButtons() With {
                    .Color = ColorTable(i + typ * 21).color_code,
                    .ColorName = ColorTable(i + typ * 21).szDisp,
                    .Size = New Size(26, 36),
                    .Location = New Point(ofsX, ofsY)
                }
                toolTip.SetToolTip(MyColor, ColorTable(i + typ * 21).szDisp)

                groupBox1.Controls.Add(MyColor)
                ' Each button's ColorChange2 event is sent to button_ColorChange, which applies
                ' that button's color to the selected item.
                AddHandler MyColor.ColorChange2, AddressOf button_ColorChange
                ofsX += 27
            Next
            ' After a full row, ofsX is 3 + 21*27 = 570. After all rows, ofsY is 19 + 7*37 = 278,
            ' so the group box is sized to 574 by 282.
            ofs = ofsX
            ofsX = 3
            ofsY += 37
        Next typ

        _CheckMark = My.Resources.Checkmark
        _CheckMark.MakeTransparent()

        groupBox1.Size = New Size(ofs + 4, ofsY + 4)
        ' Keeps the second group box as wide as the palette.
        groupBox2.Width = groupBox1.Width
    End Sub

    Private Sub button_ColorChange(ByVal sender As Object)
        Dim btn As ColorButtons = CType(sender, ColorButtons)

        ' Picking a color with no item selected does nothing.
        If (ColorItem1 Is Nothing) Then Return

        ColorItem1.ColorName = btn.ColorName
        ' Writes into the shared item. The next tick updates its swatch and, for item 5, the
        ' marker pen, and the close button saves the new name.
        ColorItem1.ColorCode = btn.Color
        MarkSelectedColor(btn.ColorName)

        Dim c As Color = ColorItem1.ColorCode
        groupBox1.Text = "Color : " & ColorItem1.ColorName & "   (" & c.R & "," & c.G & "," & c.B & ")"
        ' Rebuilds the palette so that new waterfall rows use the change; rows already drawn keep
        ' their old colors.
        setup_wf_area_color()
    End Sub

    Public Sub SetItem(ByVal Item As WorkColorItems)
        Me.ColorItem1 = Item

        ' The caption shows the item's name and its RGB values, for example "Color : Blue
        ' (0,0,255)".
        Dim c As Color = ColorItem1.ColorCode
        groupBox1.Text = "Color : " & ColorItem1.ColorName & "   (" & c.R & "," & c.G & "," & c.B & ")"
        MarkSelectedColor(ColorItem1.ColorName)
        ' Setting TopMost and then clearing it raises the form above other windows without leaving
        ' it pinned on top.
        TopMost = True
        TopMost = False
    End Sub

    Private Sub MarkSelectedColor(ByVal select_color As String)
        For typ As Integer = 0 To 6
            For i As Integer = 0 To 20
                ' Assumes the 147 palette buttons are the first controls in groupBox1, in the
                ' order InitializeColorPallet added them.
                Dim Button As ColorButtons = TryCast(groupBox1.Controls(i + typ * 21), ColorButtons)
                ' Matching is by display name, so every button with that name gets the mark and
                ' all others lose it. If no name matches, no button is marked.
                If (Button.ColorName = select_color) Then
                    Button.Image = _CheckMark
                Else
                    Button.Image = Nothing
                End If
            Next
        Next typ
    End Sub

    Private Sub pictureBox_WF1_Click(sender As Object, e As EventArgs) Handles pictureBox_WF1.Click
        ' Checking the radio button raises CheckedChanged, which selects the item for this swatch;
        ' the other swatch handlers work the same way.
        radioButton_WF1.Checked = True
    End Sub

    Private Sub pictureBox_WF2_Click(sender As Object, e As EventArgs) Handles pictureBox_WF2.Click
        radioButton_WF2.Checked = True
    End Sub

    Private Sub pictureBox_WF3_Click(sender As Object, e As EventArgs) Handles pictureBox_WF3.Click
        radioButton_WF3.Checked = True
    End Sub

    Private Sub pictureBox_WF4_Click(sender As Object, e As EventArgs) Handles pictureBox_WF4.Click
        radioButton_WF4.Checked = True
    End Sub

    Private Sub pictureBox_W51_Click(sender As Object, e As EventArgs) Handles pictureBox_WF5.Click
        radioButton_WF5.Checked = True
    End Sub

    Private Sub pictureBox_MK_Click(sender As Object, e As EventArgs) Handles pictureBox_MK.Click
        radioButton_Maker.Checked = True
    End Sub

    Private Sub button_Close_Click(sender As Object, e As EventArgs) Handles button_Close.Click
        Try
            'SetWfColor
            Dim Line As String = "WfColors" & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(0).ColorName) & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(1).ColorName) & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(2).ColorName) & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(3).ColorName) & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(4).ColorName) & vbTab
            Line += ColorItemList.FindByDispl(WorkColorItems1(5).ColorName)
            ' Any exception from the name lookups or the profile update is caught and discarded,
            ' so the click ends without any message.
            General.FindReplaceInProfileList(Line)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub button_Reset_Click_1(sender As Object, e As EventArgs) Handles button_Reset.Click
        ' Resets the six shared items in place rather than replacing them, so the Tags and the
        ' array keep pointing to the same objects. The reset is not saved to the profile until the
        ' close button is used.
        WorkColorItems1(0).ColorName = "Black"
        WorkColorItems1(0).ColorCode = Color.FromArgb(0, 0, 0)
        WorkColorItems1(1).ColorName = "Blue"
        WorkColorItems1(1).ColorCode = Color.FromArgb(0, 0, 255)
        WorkColorItems1(2).ColorName = "SkyBlue"
        WorkColorItems1(2).ColorCode = Color.FromArgb(132, 202, 231)
        WorkColorItems1(3).ColorName = "Yellow"
        WorkColorItems1(3).ColorCode = Color.FromArgb(255, 255, 0)
        WorkColorItems1(4).ColorName = "Red"
        WorkColorItems1(4).ColorCode = Color.FromArgb(255, 0, 0)
        WorkColorItems1(5).ColorName = "Lime"
        WorkColorItems1(5).ColorCode = Color.FromArgb(0, 255, 0)
        RadioButtons(0).Checked = True
        ' Called directly because setting Checked does not raise CheckedChanged when the first
        ' button is already checked, so the caption and check mark still show the reset color.
        SetItem(TryCast(RadioButtons(0).Tag, WorkColorItems))
        setup_wf_area_color()
    End Sub
End Class
