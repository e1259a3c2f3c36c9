/* Stand-in for the LAME encoder's Windows DLL, lame_enc.dll, built as a Linux shared object under
 * that name. It exports the entry points that src/cLameEncoder.vb calls, as shared/lame_enc-api.md
 * gives them, and does the work with Debian's libmp3lame. */
#include <lame/lame.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

enum { BE_ERR_SUCCESSFUL, BE_ERR_INVALID_FORMAT, BE_ERR_INVALID_FORMAT_PARAMETERS,
       BE_ERR_NO_MORE_HANDLES, BE_ERR_INVALID_HANDLE, BE_ERR_BUFFER_TOO_SMALL };

#pragma pack(push, 1)
typedef struct {
    uint32_t dwConfig, dwStructVersion, dwStructSize, dwSampleRate, dwReSampleRate;
    int32_t nMode;
    uint32_t dwBitrate, dwMaxBitrate;
    int32_t nPreset;
    uint32_t dwMpegVersion, dwPsyModel, dwEmphasis;
    int32_t bPrivate, bCRC, bCopyright, bOriginal, bWriteVBRHeader, bEnableVBR, nVBRQuality;
    uint32_t dwVbrAbr_bps;
    int32_t nVbrMethod, bNoRes, bStrictIso;
    uint16_t nQuality;
    uint8_t btReserved[237];
} BE_CONFIG;

typedef struct {
    uint8_t byDLLMajorVersion, byDLLMinorVersion, byMajorVersion, byMinorVersion, byDay, byMonth;
    uint16_t wYear;
    char zHomepage[129];
    uint8_t byAlphaLevel, byBetaLevel, byMMXEnabled, btReserved[125];
} BE_VERSION;
#pragma pack(pop)

_Static_assert(sizeof(BE_CONFIG) == 331 && sizeof(BE_VERSION) == 265, "layout of the DLL's structures");

/* The LAME tag frame of the last closed stream, for beWriteVBRHeader. */
static unsigned char lastTag[2880];
static size_t lastTagSize;

/* Each quality preset as the label that the program shows for it describes it. */
static void applyPreset(lame_t gf, const BE_CONFIG *config)
{
    switch (config->nPreset) {
    case 0: lame_set_quality(gf, 5); break;                 /* normal: CBR at dwBitrate */
    case 1: lame_set_quality(gf, 7); break;                 /* low */
    case 2: lame_set_quality(gf, 2); break;                 /* high */
    case 3: lame_set_VBR(gf, vbr_default);                  /* voice: VBR at 32 kHz */
            lame_set_VBR_q(gf, 4);
            lame_set_out_samplerate(gf, 32000); break;
    case 4: lame_set_preset(gf, R3MIX); break;
    case 5: lame_set_quality(gf, 0); break;                 /* very high */
    case 6: lame_set_preset(gf, STANDARD); break;
    case 7: lame_set_preset(gf, STANDARD_FAST); break;
    case 8: lame_set_preset(gf, EXTREME); break;
    case 9: lame_set_preset(gf, EXTREME_FAST); break;
    case 10: lame_set_preset(gf, INSANE); break;            /* CBR 320 kbps */
    case 11: lame_set_preset(gf, config->dwBitrate); break; /* ABR at dwBitrate */
    case 13: lame_set_quality(gf, 4); break;                /* medium */
    case 14: lame_set_quality(gf, 6); break;                /* medium fast */
    }                                                       /* -1 (none), 12: CBR at dwBitrate */
}

int32_t beInitStream(const BE_CONFIG *config, uint32_t *samples, uint32_t *bufferSize, lame_t *stream)
{
    lame_t gf;

    if (config->dwConfig != 256)
        return BE_ERR_INVALID_FORMAT;
    if (!(gf = lame_init()))
        return BE_ERR_NO_MORE_HANDLES;
    lame_set_in_samplerate(gf, config->dwSampleRate);
    lame_set_out_samplerate(gf, config->dwReSampleRate);
    lame_set_num_channels(gf, config->nMode == MONO ? 1 : 2);
    lame_set_mode(gf, config->nMode);
    lame_set_brate(gf, config->dwBitrate);
    lame_set_bWriteVbrTag(gf, config->bWriteVBRHeader);
    applyPreset(gf, config);
    if (lame_init_params(gf) < 0) {
        lame_close(gf);
        return BE_ERR_INVALID_FORMAT_PARAMETERS;
    }
    *samples = lame_get_framesize(gf) * lame_get_num_channels(gf);
    *bufferSize = *samples * 5 / 4 + 7200;
    *stream = gf;
    return BE_ERR_SUCCESSFUL;
}

int32_t beEncodeChunk(lame_t gf, uint32_t nSamples, short *samples, unsigned char *output, uint32_t *outputBytes)
{
    int bytes;

    if (!gf)
        return BE_ERR_INVALID_HANDLE;
    bytes = lame_get_num_channels(gf) == 2
        ? lame_encode_buffer_interleaved(gf, samples, nSamples / 2, output, 0)
        : lame_encode_buffer(gf, samples, samples, nSamples, output, 0);
    if (bytes < 0)
        return BE_ERR_INVALID_FORMAT_PARAMETERS;
    *outputBytes = bytes;
    return BE_ERR_SUCCESSFUL;
}

int32_t beDeinitStream(lame_t gf, unsigned char *output, uint32_t *outputBytes)
{
    int bytes;

    if (!gf)
        return BE_ERR_INVALID_HANDLE;
    if ((bytes = lame_encode_flush(gf, output, 0)) < 0)
        return BE_ERR_INVALID_FORMAT_PARAMETERS;
    *outputBytes = bytes;
    return BE_ERR_SUCCESSFUL;
}

int32_t beCloseStream(lame_t gf)
{
    if (!gf)
        return BE_ERR_INVALID_HANDLE;
    lastTagSize = lame_get_lametag_frame(gf, lastTag, sizeof lastTag);
    if (lastTagSize > sizeof lastTag)
        lastTagSize = 0;
    lame_close(gf);
    return BE_ERR_SUCCESSFUL;
}

void beVersion(BE_VERSION *version)
{
    static const char months[] = "JanFebMarAprMayJunJulAugSepOctNovDec";
    char month[4];
    int day, year;
    lame_version_t lame;

    get_lame_version_numerical(&lame);
    sscanf(__DATE__, "%3s %d %d", month, &day, &year);
    memset(version, 0, sizeof *version);
    version->byDLLMajorVersion = 1;
    version->byDLLMinorVersion = 0;
    version->byMajorVersion = lame.major;
    version->byMinorVersion = lame.minor;
    version->byDay = day;
    version->byMonth = (strstr(months, month) - months) / 3 + 1;
    version->wYear = year;
    strncpy(version->zHomepage, get_lame_url(), sizeof version->zHomepage - 1);
    version->byAlphaLevel = lame.alpha;
    version->byBetaLevel = lame.beta;
}

/* The LAME tag frame takes the place of the empty frame that starts the file's MP3 data. */
int32_t beWriteVBRHeader(const char *mp3FileName)
{
    FILE *file;

    if (lastTagSize == 0)
        return BE_ERR_SUCCESSFUL;
    if (!(file = fopen(mp3FileName, "r+b")))
        return BE_ERR_INVALID_HANDLE;
    fwrite(lastTag, 1, lastTagSize, file);
    fclose(file);
    return BE_ERR_SUCCESSFUL;
}
