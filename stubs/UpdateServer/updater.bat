REM Stand-in for the updater that update.json names in Result; it changes nothing.
echo daliConfig updater stand-in: nothing to install.
