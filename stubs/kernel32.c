/* Stand-in for the two profile functions of Windows' kernel32.dll that IniFile calls,
   handing the INI file on to GLib's key files. */
#include <glib.h>
#include <string.h>

/* *usable: the file was read whole, or is missing, so that writing it back loses nothing. */
static GKeyFile *load(const char *file, int *usable)
{
    GError *error = NULL;
    GKeyFile *ini = g_key_file_new();
    *usable = g_key_file_load_from_file(ini, file, G_KEY_FILE_KEEP_COMMENTS, &error)
        || g_error_matches(error, G_FILE_ERROR, G_FILE_ERROR_NOENT);
    g_clear_error(&error);
    return ini;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *def, char *buf, int size, const char *file)
{
    int usable;
    GKeyFile *ini = load(file, &usable);
    char *value = g_key_file_get_value(ini, section, key, NULL);
    g_strlcpy(buf, value ? value : def, size);
    g_free(value);
    g_key_file_free(ini);
    return strlen(buf);
}

int WritePrivateProfileStringA(const char *section, const char *key, const char *value, const char *file)
{
    int saved;
    GKeyFile *ini = load(file, &saved);
    if (!key)
        g_key_file_remove_group(ini, section, NULL);
    else if (!value)
        g_key_file_remove_key(ini, section, key, NULL);
    else
        g_key_file_set_value(ini, section, key, value);
    saved = saved && g_key_file_save_to_file(ini, file, NULL);
    g_key_file_free(ini);
    return saved;
}
