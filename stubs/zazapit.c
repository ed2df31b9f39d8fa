/*
 * Stand-in for the ZAZ fingerprint sensor and its vendor library ZAZAPIt.dll, which can't be had
 * here. It answers only the calls that APIt.vb declares and the program makes, and computes each
 * answer from the files in a sensor folder:
 *
 *   ZAZ_DEVICE   the sensor folder; unset or missing means no sensor is attached
 *   ZAZ_LINK     the one link the sensor answers on: usb, udisk (the default) or comN:B
 *   password     4 bytes the password check compares with (absent: four zero bytes)
 *   finger.bmp   the finger on the sensor (absent: no finger)
 *   pageN.bmp    the print enrolled at page N
 *   notepad.bin  16 notepad pages of 32 bytes (absent: zeros)
 *
 * Images are 256 x 288, one byte a pixel, row 0 at the top; the BMPs are 8-bit with a palette.
 * Build: gcc -shared -fPIC -o libzazapit.so zazapit.c -lm
 */
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

#define IMG_W 256
#define IMG_H 288
#define IMG_SIZE (IMG_W * IMG_H)
#define MATCH_THRESHOLD 60
#define PAGE_COUNT 16
#define PAGE_SIZE 32

enum { OK = 0, COMM_ERR = 1, NO_FINGER = 2, GET_IMG_ERR = 3, LITTLE_FEATURE = 7,
       NOT_SEARCHED = 9, ADDRESS_OVER = 11, READ_ERR = 12, UP_IMG_ERR = 15,
       INVALID_PASSWORD = 19, INVALID_IMAGE = 21 };

static int32_t open_handle = 0;
static int32_t next_handle = 1;
static uint8_t image[IMG_SIZE];
static int image_taken = 0;
static double char_buffer[2][IMG_SIZE];
static int char_ready[2] = { 0, 0 };

/* The sensor folder, or NULL when none is attached. */
static const char *device_dir(void)
{
    struct stat st;
    const char *dir = getenv("ZAZ_DEVICE");
    if (dir == NULL || *dir == '\0' || stat(dir, &st) != 0 || !S_ISDIR(st.st_mode))
        return NULL;
    return dir;
}

static FILE *open_device_file(const char *name, const char *mode)
{
    char path[4096];
    const char *dir = device_dir();
    if (dir == NULL)
        return NULL;
    snprintf(path, sizeof path, "%s/%s", dir, name);
    return fopen(path, mode);
}

static int is_open(int32_t handle)
{
    return open_handle != 0 && handle == open_handle && device_dir() != NULL;
}

static uint32_t le32(const uint8_t *p)
{
    return p[0] | (p[1] << 8) | (p[2] << 16) | ((uint32_t)p[3] << 24);
}

static void put_le32(uint8_t *p, uint32_t v)
{
    p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24;
}

/* Reads a 256 x 288 8-bit BMP into pixels, each index mapped through the palette to its gray. */
static int read_bmp(FILE *f, uint8_t *pixels)
{
    uint8_t head[54], palette[1024], row[IMG_W];
    uint32_t offset, colors;
    int32_t height;
    int y, x, top_down;

    if (fread(head, 1, sizeof head, f) != sizeof head || head[0] != 'B' || head[1] != 'M')
        return -1;
    offset = le32(head + 10);
    height = (int32_t)le32(head + 22);
    top_down = height < 0;
    if ((int32_t)le32(head + 18) != IMG_W || abs(height) != IMG_H || (head[28] | head[29] << 8) != 8)
        return -1;
    colors = le32(head + 46);
    if (colors == 0 || colors > 256)
        colors = 256;
    if (fseek(f, 14 + le32(head + 14), SEEK_SET) != 0 || fread(palette, 4, colors, f) != colors)
        return -1;
    if (fseek(f, offset, SEEK_SET) != 0)
        return -1;
    for (y = 0; y < IMG_H; y++) {
        if (fread(row, 1, IMG_W, f) != IMG_W)
            return -1;
        for (x = 0; x < IMG_W; x++) {
            const uint8_t *c = palette + 4 * (row[x] < colors ? row[x] : 0);
            pixels[(top_down ? y : IMG_H - 1 - y) * IMG_W + x] = (c[0] * 114 + c[1] * 587 + c[2] * 299) / 1000;
        }
    }
    return 0;
}

static int load_bmp(const char *name, uint8_t *pixels)
{
    int result;
    FILE *f = open_device_file(name, "rb");
    if (f == NULL)
        return -1;
    result = read_bmp(f, pixels);
    fclose(f);
    return result;
}

/*
 * Features are the image's pixel values with their mean removed. Returns -1 for an image with too
 * little variation to hold a print.
 */
static int make_features(const uint8_t *pixels, double *features)
{
    double sum = 0, sum2 = 0, mean;
    int i;

    for (i = 0; i < IMG_SIZE; i++) {
        sum += pixels[i];
        sum2 += (double)pixels[i] * pixels[i];
    }
    mean = sum / IMG_SIZE;
    if (sum2 / IMG_SIZE - mean * mean < 100.0)
        return -1;
    for (i = 0; i < IMG_SIZE; i++)
        features[i] = pixels[i] - mean;
    return 0;
}

/* 0 to 100: the correlation of two prints' features, below 0 counting as 0. */
static int32_t match_score(const double *a, const double *b)
{
    double dot = 0, na = 0, nb = 0;
    int i;
    for (i = 0; i < IMG_SIZE; i++) {
        dot += a[i] * b[i];
        na += a[i] * a[i];
        nb += b[i] * b[i];
    }
    if (dot <= 0)
        return 0;
    return (int32_t)(100.0 * dot / sqrt(na * nb) + 0.5);
}

static void to_native_path(const char *in, char *out, size_t size)
{
    size_t i;
    for (i = 0; in[i] != '\0' && i + 1 < size; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = '\0';
}

int32_t ZAZOpenDeviceEx(int32_t *pHandle, int32_t nDeviceType, int32_t iCom, int32_t iBaud,
                        int32_t nPackageSize, int32_t iDevNum)
{
    const char *link = getenv("ZAZ_LINK");
    int com, baud, answers;

    (void)nPackageSize; (void)iDevNum;
    if (link == NULL || *link == '\0')
        link = "udisk";
    if (strcmp(link, "usb") == 0)
        answers = nDeviceType == 0;
    else if (strcmp(link, "udisk") == 0)
        answers = nDeviceType == 2;
    else if (sscanf(link, "com%d:%d", &com, &baud) == 2)
        answers = nDeviceType == 1 && iCom == com && iBaud == baud;
    else
        answers = 0;
    if (!answers || device_dir() == NULL)
        return COMM_ERR;
    open_handle = next_handle++;
    pHandle[0] = open_handle;
    image_taken = 0;
    char_ready[0] = char_ready[1] = 0;
    return OK;
}

int32_t ZAZCloseDeviceEx(int32_t iHandle)
{
    if (open_handle == 0 || iHandle != open_handle)
        return COMM_ERR;
    open_handle = 0;
    return OK;
}

int32_t ZAZVfyPwd(int32_t pHandle, int32_t nAddr, const char *pPassword)
{
    uint8_t stored[4] = { 0, 0, 0, 0 };
    FILE *f;

    (void)nAddr;
    if (!is_open(pHandle))
        return COMM_ERR;
    f = open_device_file("password", "rb");
    if (f != NULL) {
        uint8_t extra;
        size_t n = fread(stored, 1, sizeof stored, f);
        int longer = fread(&extra, 1, 1, f) == 1;
        fclose(f);
        if (n != sizeof stored || longer)
            return INVALID_PASSWORD;
    }
    return memcmp(stored, pPassword, sizeof stored) == 0 ? OK : INVALID_PASSWORD;
}

char *ZAZErr2Str(int32_t nErrCode)
{
    static const char *texts[] = {
        "Success",
        "Communication error",
        "No finger on the sensor",
        "Failed to take the image",
        "Finger too dry or image too faint",
        "Finger too wet or image too dark",
        "Image too disordered",
        "Too few features in the image",
        "Fingers do not match",
        "No matching finger found",
        "Failed to merge the features",
        "Address out of range",
        "Failed to read the template",
        "Failed to upload the features",
        "Failed to receive the data",
        "Failed to upload the image",
        "Failed to delete the template",
        "Failed to clear the database",
        "Failed to go to sleep",
        "Wrong password",
        "Failed to reset",
        "No valid image taken",
        "Unknown error",
        "Finger not lifted from the sensor",
    };
    const char *text = nErrCode >= 0 && nErrCode < (int32_t)(sizeof texts / sizeof texts[0])
        ? texts[nErrCode] : "Unknown error";
    char *copy = malloc(strlen(text) + 1);
    strcpy(copy, text);
    return copy;
}

int32_t ZAZGetImage(int32_t hHandle, int32_t nAddr)
{
    (void)nAddr;
    if (!is_open(hHandle))
        return COMM_ERR;
    FILE *f = open_device_file("finger.bmp", "rb");
    if (f == NULL)
        return NO_FINGER;
    image_taken = read_bmp(f, image) == 0;
    fclose(f);
    return image_taken ? OK : GET_IMG_ERR;
}

int32_t ZAZUpImage(int32_t pHandle, int32_t nAddr, uint8_t *pImageData, int32_t *iImageLength)
{
    (void)nAddr;
    if (!is_open(pHandle))
        return COMM_ERR;
    if (!image_taken)
        return UP_IMG_ERR;
    memcpy(pImageData, image, IMG_SIZE);
    *iImageLength = IMG_SIZE;
    return OK;
}

int32_t ZAZShowFingerData(int32_t hHandle, const uint8_t *pImageData)
{
    (void)pImageData;
    return hHandle != 0 ? OK : COMM_ERR;
}

int32_t ZAZGenChar(int32_t hHandle, int32_t nAddr, int32_t iBufferID)
{
    (void)nAddr;
    if (!is_open(hHandle) || iBufferID < 1 || iBufferID > 2)
        return COMM_ERR;
    if (!image_taken)
        return INVALID_IMAGE;
    char_ready[iBufferID - 1] = make_features(image, char_buffer[iBufferID - 1]) == 0;
    return char_ready[iBufferID - 1] ? OK : LITTLE_FEATURE;
}

int32_t ZAZHighSpeedSearch(int32_t pHandle, int32_t nAddr, int32_t iBufferID, int32_t iStartPage,
                           int32_t iPageNum, int32_t *iMbAddress, int64_t *iscore)
{
    static uint8_t enrolled[IMG_SIZE];
    static double features[IMG_SIZE];
    int32_t page, score, best_page = -1, best_score = -1;
    char name[32];

    (void)nAddr;
    if (!is_open(pHandle) || iBufferID < 1 || iBufferID > 2)
        return COMM_ERR;
    if (!char_ready[iBufferID - 1])
        return NOT_SEARCHED;
    for (page = iStartPage; page < iStartPage + iPageNum; page++) {
        snprintf(name, sizeof name, "page%d.bmp", page);
        if (load_bmp(name, enrolled) != 0 || make_features(enrolled, features) != 0)
            continue;
        score = match_score(char_buffer[iBufferID - 1], features);
        if (score > best_score) {
            best_score = score;
            best_page = page;
        }
    }
    if (best_page < 0 || best_score < MATCH_THRESHOLD)
        return NOT_SEARCHED;
    *iMbAddress = best_page;
    *iscore = best_score;
    return OK;
}

int32_t ZAZSetledsound(int32_t pHandle, int32_t nAddr, int32_t red, int32_t green, int32_t sound,
                       int32_t moveflag, int32_t timecount)
{
    (void)pHandle; (void)nAddr; (void)red; (void)green; (void)sound; (void)moveflag; (void)timecount;
    return OK;
}

int32_t ZAZReadInfPage(int32_t pHandle, int32_t nAddr, uint8_t *pInf)
{
    const char *link = getenv("ZAZ_LINK");
    int com, baud = 6;

    (void)nAddr;
    if (!is_open(pHandle))
        return COMM_ERR;
    if (link != NULL)
        sscanf(link, "com%d:%d", &com, &baud);
    memset(pInf, 0, 512);
    pInf[4] = 1000 >> 8;      /* database size */
    pInf[5] = 1000 & 0xFF;
    pInf[7] = 3;              /* security level */
    put_le32(pInf + 8, 0xFFFFFFFF);
    pInf[13] = 2;             /* packet size: 32 << 2 */
    pInf[14] = baud >> 8;
    pInf[15] = baud & 0xFF;
    memcpy(pInf + 28, "STANDIN ", 8);
    memcpy(pInf + 36, "V1.0    ", 8);
    memcpy(pInf + 44, "ZAZSTUB", 8);
    return OK;
}

static int notepad_access(int32_t pHandle, int32_t nPage, uint8_t *content, int write)
{
    uint8_t pages[PAGE_COUNT * PAGE_SIZE];
    FILE *f;

    if (!is_open(pHandle))
        return COMM_ERR;
    if (nPage < 0 || nPage >= PAGE_COUNT)
        return ADDRESS_OVER;
    memset(pages, 0, sizeof pages);
    f = open_device_file("notepad.bin", "rb");
    if (f != NULL) {
        if (fread(pages, 1, sizeof pages, f) == 0 && ferror(f)) {
            fclose(f);
            return READ_ERR;
        }
        fclose(f);
    }
    if (!write) {
        memcpy(content, pages + nPage * PAGE_SIZE, PAGE_SIZE);
        return OK;
    }
    memcpy(pages + nPage * PAGE_SIZE, content, PAGE_SIZE);
    f = open_device_file("notepad.bin", "wb");
    if (f == NULL)
        return COMM_ERR;
    fwrite(pages, 1, sizeof pages, f);
    fclose(f);
    return OK;
}

int32_t ZAZReadInfo(int32_t pHandle, int32_t nAddr, int32_t nPage, uint8_t *UserContent)
{
    (void)nAddr;
    return notepad_access(pHandle, nPage, UserContent, 0);
}

int32_t ZAZWriteInfo(int32_t pHandle, int32_t nAddr, int32_t nPage, uint8_t *UserContent)
{
    (void)nAddr;
    return notepad_access(pHandle, nPage, UserContent, 1);
}

int32_t ZAZImgData2BMP(const uint8_t *pImgData, const char *pImageFile)
{
    uint8_t head[54 + 1024];
    char path[4096];
    FILE *f;
    int i, y;

    memset(head, 0, sizeof head);
    head[0] = 'B';
    head[1] = 'M';
    put_le32(head + 2, sizeof head + IMG_SIZE);
    put_le32(head + 10, sizeof head);
    put_le32(head + 14, 40);
    put_le32(head + 18, IMG_W);
    put_le32(head + 22, IMG_H);
    head[26] = 1;
    head[28] = 8;
    put_le32(head + 34, IMG_SIZE);
    put_le32(head + 46, 256);
    for (i = 0; i < 256; i++)
        head[54 + 4 * i] = head[55 + 4 * i] = head[56 + 4 * i] = i;
    to_native_path(pImageFile, path, sizeof path);
    f = fopen(path, "wb");
    if (f == NULL)
        return COMM_ERR;
    fwrite(head, 1, sizeof head, f);
    for (y = IMG_H - 1; y >= 0; y--)
        fwrite(pImgData + y * IMG_W, 1, IMG_W, f);
    fclose(f);
    return OK;
}
